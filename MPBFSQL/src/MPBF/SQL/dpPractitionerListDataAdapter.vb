' Read-only ADO.NET data adapter that loads users with AccessLevelID 2 from the SQL Server Users
' table into the Users table of dpPractitionerListDataSet. Fill, FillPage and GetRecordCount share
' one filter, the enabledUsersOnly flag. That flag is stored in AV8Enabled for the query and in a
' cached fill parameter, so the overloads without the flag can reuse it. Each fill resets state
' through Initialize, opens a connection under the set or thread-slot transaction and recomputes
' the ORDER BY from Order. It then runs executePrivate, which builds a full, TOP or ROW_NUMBER
' query and copies each row. Cleanup disposes the data store when a call finishes, and Update
' always throws.
Option Strict Off
Option Explicit On
Imports System
Imports System.Configuration
Imports System.Reflection
Imports System.Resources
Imports System.Security.Permissions
Imports Deklarit.Data
Imports Deklarit.Utils
Imports System.Data
Imports System.Data.SqlClient
Imports Deklarit.Data.exceptions
Imports vellaLix.MPBF.SQL
Imports vellaLix.MPBF
Imports Deklarit.Data.Security

Namespace MPBF.SQL

    Public Class dpPractitionerListDataAdapter
        Implements IDataAdapter, IdpPractitionerListDataAdapter

        ''' <summary>
        ''' Target typed dataset of the current fill; the untyped Fill and FillPage overloads also
        ''' overwrite it.
        ''' </summary>
        Private dpPractitionerListSet As dpPractitionerListDataSet
        ''' <summary>
        ''' Passed to GetReadWriteConnection. When it is Nothing at fill time, Initialize takes it
        ''' from the thread's named data slot.
        ''' </summary>
        Private daCurrentTransaction As IDbTransaction
        Private filterCondition As String
        Private filterString As String
        Private filterStringCond As String
        Private orderString As String
        Private reverseOrderString As String
        Private orderArray As ArrayList
        ''' <summary>
        ''' Cached by GetFillParameters; element 0 carries the last enabledUsersOnly value.
        ''' </summary>
        Private fillDataParameters() As System.Data.Common.DbParameter
        Private rowUsers As dpPractitionerListDataSet.UsersRow
        Private m_RecordCount As Integer
        Private m_UserID As Integer
        Private m_AccessLevelID As Integer
        Private scmdbuf As String
        Private sWhereString As String
        Private m_WhereString As String
        Private sDynOrderString As String
        Private sDynRevOrderString As String
        Private sWhereSep As String
        ''' <summary>
        ''' Copy of enabledUsersOnly that executePrivate reads to add the UserEnabled condition.
        ''' </summary>
        Private AV8Enabled As Boolean
        ''' <summary>
        ''' These null flags are passed to the Db getters in executePrivate and then read to choose
        ''' DBNull over the value.
        ''' </summary>
        Private m__UserIDIsNull As Boolean
        Private m__AccessLevelIDIsNull As Boolean
        Private m__UserEnabledIsNull As Boolean
        Private m_UserEnabled As Boolean
        Private m__UserLastNameIsNull As Boolean
        Private m__UserFirstnameIsNull As Boolean
        Private m_UserLastName As String
        Private m_UserFirstname As String
        'user full name
        Private m_UserFullName As String

        Private dsDefault As DataStore
        Private resourceManager As System.Resources.ResourceManager
        Private resourceManagerTables As System.Resources.ResourceManager
        Private connDefault As ReadWriteConnection
        Private cmUsersSelect1 As ReadWriteCommand
        Private UsersSelect1 As IDataReader
        Private cmUsersSelect2 As ReadWriteCommand
        Private UsersSelect2 As IDataReader

        Public Sub New()
            MyBase.New()
            ' The store is created once per adapter, while Cleanup disposes it after each fill or
            ' count.
            dsDefault = New DataStore(New SqlServer2005Handler(), "System.Data.SqlClient", Configuration.ConnectionString, DeklaritTransaction.TransactionSlotName)
            ' Fills recompute the ORDER BY strings from Order, so callers may replace Order
            ' between calls.
            Init_order_Users()
            orderString = GetOrderString(Order, True)
            reverseOrderString = GetOrderString(Order, False)
        End Sub

        Public Property Transaction() As System.Data.IDbTransaction
            Get
                Return daCurrentTransaction
            End Get
            Set(ByVal value As IDbTransaction)
                daCurrentTransaction = value
            End Set
        End Property

        Public Property Order() As ArrayList
            Get
                Return orderArray
            End Get
            Set(ByVal Value As ArrayList)
                orderArray = Value
            End Set
        End Property

        ''' <summary>
        ''' AscendingOrder False flips each direction to build the reverse string. With the default
        ''' Order and True it yields " ORDER BY  TM1.[AccessLevelID],  TM1.[UserID]", and with False
        ''' both keys get DESC. An empty list yields an empty string.
        ''' </summary>
        Public Shared Function GetOrderString(ByVal ListOrder As ArrayList, ByVal AscendingOrder As Boolean) As String
            Dim DeklaritTemporalVariable_1 As String
            Dim res As String
            Dim attributeOrder As OrderAttribute
            DeklaritTemporalVariable_1 = ""
            Dim connector As String = ""
            If ListOrder.Count > 0 Then
                connector = " ORDER BY "
            End If
            ' With Option Strict Off each item is converted to OrderAttribute implicitly; any
            ' other item type throws at runtime.
            For Each attributeOrder In ListOrder
                If attributeOrder.OrderAttributeAscending = AscendingOrder Then
                    DeklaritTemporalVariable_1 = DeklaritTemporalVariable_1 + connector + " " + attributeOrder.OrderAttributeString
                Else
                    DeklaritTemporalVariable_1 = DeklaritTemporalVariable_1 + connector + " " + attributeOrder.OrderAttributeString + " DESC"
                End If
                connector = ", "
            Next
            res = DeklaritTemporalVariable_1
            Return res
        End Function

        Public Enum Attribute
            UserID = 0
            AccessLevelID = 1
        End Enum

        Public Class OrderAttribute
            Public OrderAttributeName As Attribute
            Public OrderAttributeAscending As Boolean
            Public OrderAttributeString As String
            ''' <summary>
            ''' The SQL expression is looked up by enum value, so only UserID and AccessLevelID are
            ''' valid.
            ''' </summary>
            Public Sub New(ByVal orderAttributeName As Attribute, ByVal orderAttributeAscending As Boolean)
                Me.OrderAttributeName = orderAttributeName
                Me.OrderAttributeAscending = orderAttributeAscending
                Me.OrderAttributeString = attributeNames(Me.OrderAttributeName)
            End Sub
            Public Sub New(ByVal orderAttributeName As Attribute)
                Me.OrderAttributeName = orderAttributeName
                Me.OrderAttributeAscending = True
                Me.OrderAttributeString = attributeNames(Me.OrderAttributeName)
            End Sub
        End Class

        ''' <summary>
        ''' The getter is fixed and the setter discards the value, so callers cannot change mapping
        ''' behaviour.
        ''' </summary>
        Public Property MissingMappingAction() As System.Data.MissingMappingAction Implements IDataAdapter.MissingMappingAction
            Get
                Return System.Data.MissingMappingAction.Passthrough
            End Get
            Set(ByVal Value As System.Data.MissingMappingAction)
            End Set
        End Property

        ''' <summary>
        ''' Fixed at Ignore; assignments are discarded.
        ''' </summary>
        Public Property MissingSchemaAction() As System.Data.MissingSchemaAction Implements IDataAdapter.MissingSchemaAction
            Get
                Return System.Data.MissingSchemaAction.Ignore
            End Get
            Set(ByVal Value As System.Data.MissingSchemaAction)
            End Set
        End Property

        ''' <summary>
        ''' A new empty collection is made on every call, so mappings added to it are not kept and
        ''' do not affect filling.
        ''' </summary>
        Public ReadOnly Property TableMappings() As ITableMappingCollection Implements IDataAdapter.TableMappings
            Get
                Return New System.Data.Common.DataTableMappingCollection
            End Get
        End Property

        ''' <summary>
        ''' Adds no schema and ignores schemaType. It returns the tables the dataset already has, or
        ''' an empty array when it has none.
        ''' </summary>
        Public Overridable Function FillSchema(ByVal dataSet As DataSet, ByVal schemaType As SchemaType) As DataTable() Implements IDataAdapter.FillSchema
            Dim dataTables(dataSet.Tables.Count - 1) As DataTable
            dataSet.Tables.CopyTo(dataTables, 0)
            Return dataTables
        End Function

        Public Overridable Function Update(ByVal dataSet As DataSet) As Integer Implements IDataAdapter.Update
            ' The adapter only reads, so any update request fails.
            Throw New InvalidOperationException
        End Function

        Public Overridable Function GetFillParameters() As IDataParameter() Implements IDataAdapter.GetFillParameters
            ' The parameter is created lazily through the SqlClient provider factory and then
            ' cached. Every call returns the same array, and its Value survives between fills.
            If fillDataParameters Is Nothing Then
                Dim dbProvFactory As System.Data.Common.DbProviderFactory = System.Data.Common.DbProviderFactories.GetFactory("System.Data.SqlClient")
                Dim paramEnabledUsersOnly As System.Data.Common.DbParameter
                paramEnabledUsersOnly = dbProvFactory.CreateParameter
                paramEnabledUsersOnly.ParameterName = "EnabledUsersOnly"
                paramEnabledUsersOnly.DbType = DbType.Boolean
                fillDataParameters = New System.Data.Common.DbParameter() {paramEnabledUsersOnly}
            End If
            Return fillDataParameters
        End Function

        Private Sub SetFillParameters(ByVal enabledUsersOnly As Boolean)
            If fillDataParameters Is Nothing Then
                GetFillParameters()
            End If
            ' Storing the flag here is what lets Fill and FillPage without the flag repeat the
            ' last filter.
            fillDataParameters(0).Value = enabledUsersOnly
        End Sub

        Public Overridable Function Fill(ByVal dataSet As dpPractitionerListDataSet, _
                             ByVal enabledUsersOnly As Boolean) As Integer Implements IdpPractitionerListDataAdapter.Fill

            ' Resets all per-fill fields and picks up the ambient transaction before the
            ' connection is opened with it.
            Initialize()

            Try
                connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

                dpPractitionerListSet = dataSet
                SetFillParameters(enabledUsersOnly)
                AV8Enabled = enabledUsersOnly
                ' Recomputed on each fill so changes to Order made after construction apply.
                orderString = GetOrderString(Order, True)
                reverseOrderString = GetOrderString(Order, False)
                ' maxRows -1 means no limit. The read loop then stops only when rows run out,
                ' since its counter starts at 0 and never equals -1.
                executePrivate(0, -1)
            Finally
                ' executePrivate also runs Cleanup on success; this Finally covers the case where
                ' it throws first.
                Cleanup()
            End Try
            ' Nothing converts to 0 for an Integer, so the result is always 0 rather than a row
            ' count.
            Return Nothing
        End Function

        Public Overridable Function FillPage(ByVal dataSet As dpPractitionerListDataSet, _
                             ByVal enabledUsersOnly As Boolean, _
                             ByVal startRow As Integer, _
                             ByVal maxRows As Integer) As Integer Implements IdpPractitionerListDataAdapter.FillPage


            ' startRow is a zero-based offset and maxRows a page size; executePrivate turns each
            ' pair into a TOP or ROW_NUMBER query.
            Initialize()

            Try
                connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

                dpPractitionerListSet = dataSet
                SetFillParameters(enabledUsersOnly)
                AV8Enabled = enabledUsersOnly
                orderString = GetOrderString(Order, True)
                reverseOrderString = GetOrderString(Order, False)
                executePrivate(startRow, maxRows)
            Finally
                Cleanup()
            End Try
            Return Nothing
        End Function

        ''' <summary>
        ''' Counts with the same filter the fill uses. The flag is also stored as the fill
        ''' parameter.
        ''' </summary>
        Public Overridable Function GetRecordCount(ByVal enabledUsersOnly As Boolean) As Integer Implements IdpPractitionerListDataAdapter.GetRecordCount
            Try
                SetFillParameters(enabledUsersOnly)
                Return GetInternalRecordCount(enabledUsersOnly)
            Finally
                Cleanup()
            End Try
        End Function

        Private Function GetInternalRecordCount(ByVal enabledUsersOnly As Boolean) As Integer

            ' This path does not call Initialize, so it uses whatever Transaction was already set.
            connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

            scmdbuf = "SELECT COUNT(*) FROM [Users]"
            ' Same conditions as the filter in executePrivate, so the count matches an unpaged
            ' fill with the same flag.
            scmdbuf += " WHERE ([AccessLevelID] = 2)"

            sWhereString = ""
            If enabledUsersOnly Then
                sWhereString = sWhereString + " and ([UserEnabled] = 1)"
            End If
            scmdbuf = scmdbuf + sWhereString

            cmUsersSelect1 = connDefault.GetCommand(scmdbuf, False)
            cmUsersSelect1.ErrorMask = cmUsersSelect1.ErrorMask Or ErrorMask.SuppressNoRecordFound
            UsersSelect1 = cmUsersSelect1.FetchData()

            ' A NULL count is reported as 0.
            If UsersSelect1.IsDBNull(0) Then
                m_RecordCount = 0
            Else : m_RecordCount = UsersSelect1.GetInt32(0)
            End If

            UsersSelect1.Close()

            Return m_RecordCount

        End Function

        Public Overridable Function Fill(ByVal dataSet As DataSet) As Integer Implements IdpPractitionerListDataAdapter.Fill, System.Data.IDataAdapter.Fill
            ' Typed datasets go to the overload that reuses the stored flag. Any other DataSet
            ' gets a fresh typed set, filled the same way and merged in, and 0 is returned.
            dpPractitionerListSet = TryCast(dataSet, dpPractitionerListDataSet)
            If Not dpPractitionerListSet Is Nothing Then
                Return Fill(dpPractitionerListSet)
            Else
                dpPractitionerListSet = New dpPractitionerListDataSet
                Fill(dpPractitionerListSet)
                dataSet.Merge(dpPractitionerListSet)
                Return 0
            End If
        End Function

        Public Overridable Function FillPage(ByVal dataSet As DataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IdpPractitionerListDataAdapter.FillPage
            ' Same routing as the untyped Fill, with the page bounds passed through.
            dpPractitionerListSet = TryCast(dataSet, dpPractitionerListDataSet)
            If Not dpPractitionerListSet Is Nothing Then
                Return FillPage(dpPractitionerListSet, startRow, maxRows)
            Else
                dpPractitionerListSet = New dpPractitionerListDataSet
                FillPage(dpPractitionerListSet, startRow, maxRows)
                dataSet.Merge(dpPractitionerListSet)
                Return 0
            End If
        End Function

        Public Overridable Function Fill(ByVal dataSet As dpPractitionerListDataSet) As Integer Implements IdpPractitionerListDataAdapter.Fill
            ' Precondition: the parameter's Value must already be set, by an earlier call that
            ' took the flag or by a caller through GetFillParameters. If the parameter array was
            ' never created, an ArgumentException is thrown.
            If Not (fillDataParameters Is Nothing) Then
                ' The stored value round-trips through ToString and Boolean.Parse, so True becomes
                ' "True" and back.
                Fill(dataSet, Boolean.Parse(fillDataParameters(0).Value.ToString()))
            Else
                Throw New ArgumentException
            End If
            Return Nothing
        End Function

        Public Overridable Function FillPage(ByVal dataSet As dpPractitionerListDataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IdpPractitionerListDataAdapter.FillPage
            If Not (fillDataParameters Is Nothing) Then
                FillPage(dataSet, Boolean.Parse(fillDataParameters(0).Value.ToString()), startRow, maxRows)
            Else
                Throw New ArgumentException
            End If
            Return Nothing
        End Function

        ''' <summary>
        ''' Needs connDefault, dpPractitionerListSet and the order strings already set by Fill or
        ''' FillPage. It appends one Users row per record read.
        ''' </summary>
        Public Sub executePrivate(ByVal startRow As Integer, ByVal maxRows As Integer)

            Dim rowUsersCounter As Integer

            m_WhereString = ""
            ' Only users with AccessLevelID 2 are listed.
            m_WhereString = m_WhereString + " WHERE (TM1.[AccessLevelID] = 2)"
            sWhereString = ""
            If AV8Enabled Then
                sWhereString = sWhereString + " and (TM1.[UserEnabled] = 1)"
            End If
            m_WhereString = m_WhereString + sWhereString
            sDynOrderString = ""
            sDynRevOrderString = ""
            ' With the default Order this holds AccessLevelID then UserID ascending. If Order is
            ' emptied, the paged queries below fall back to ORDER BY UserID, which ROW_NUMBER needs,
            ' while the unpaged query adds no ORDER BY.
            If orderString.TrimEnd(" ".ToCharArray()) <> "".TrimEnd(" ".ToCharArray()) Then
                sDynOrderString = sDynOrderString + orderString
                sDynRevOrderString = sDynRevOrderString + reverseOrderString
            End If

            '  WhereSeparator

            sWhereSep = ""
            If m_WhereString.TrimEnd(" ".ToCharArray()) <> "".TrimEnd(" ".ToCharArray()) Then
                sWhereSep = " AND "
            Else
                sWhereSep = " WHERE "
            End If
            ' Negative maxRows reads everything, startRow 0 uses TOP, and any other start numbers
            ' the rows with ROW_NUMBER and keeps a window.
            If maxRows >= 0 Then
                If startRow = 0 Then
                    scmdbuf = "SELECT TOP " + maxRows.ToString() + "  TM1.[UserID], TM1.[AccessLevelID], TM1.[UserEnabled], TM1.[UserLastName], TM1.[UserFirstname] " + " FROM [Users] TM1" + m_WhereString + CStr(IIf((sDynOrderString.Length = 0), " ORDER BY TM1.[UserID] ", sDynOrderString))
                Else
                    ' Rows are numbered from 1, so startRow 20 and maxRows 10 select DK_PAGENUM 21
                    ' through 30. The ORDER BY text sits inside OVER( ) and defines that
                    ' numbering.
                    scmdbuf = " SELECT * FROM ( SELECT " + " TM1.[UserID], TM1.[AccessLevelID], TM1.[UserEnabled], TM1.[UserLastName], TM1.[UserFirstname], ROW_NUMBER() OVER " + " ( " + CStr(IIf((sDynOrderString.Length = 0), " ORDER BY TM1.[UserID] ", sDynOrderString)) + " ) AS DK_PAGENUM  " + " FROM [Users] TM1 " + m_WhereString + " ) AS DK_PAGE WHERE DK_PAGENUM BETWEEN " + (startRow + 1).ToString() + " AND " + (startRow + maxRows).ToString()
                End If
            Else
                ' Unpaged query; it gets an ORDER BY only when Order is not empty.
                scmdbuf = "SELECT TM1.[UserID], TM1.[AccessLevelID], TM1.[UserEnabled], TM1.[UserLastName], TM1.[UserFirstname] FROM [Users] TM1" + m_WhereString + sDynOrderString
            End If

            cmUsersSelect2 = connDefault.GetCommand(scmdbuf, False)
            cmUsersSelect2.ErrorMask = cmUsersSelect2.ErrorMask Or ErrorMask.SuppressNoRecordFound
            UsersSelect2 = cmUsersSelect2.FetchData()

            rowUsersCounter = 0
            ' The counter caps the rows copied at maxRows; with maxRows 0 the loop never runs.
            While cmUsersSelect2.HasMoreRows AndAlso rowUsersCounter <> maxRows
                '----------------------------------
                m_UserID = dsDefault.Db.GetInt32(UsersSelect2, 0, m__UserIDIsNull)
                m_AccessLevelID = dsDefault.Db.GetInt32(UsersSelect2, 1, m__AccessLevelIDIsNull)
                m_UserEnabled = dsDefault.Db.GetBoolean(UsersSelect2, 2, m__UserEnabledIsNull)
                m_UserLastName = dsDefault.Db.GetString(UsersSelect2, 3, m__UserLastNameIsNull)
                m_UserFirstname = dsDefault.Db.GetString(UsersSelect2, 4, m__UserFirstnameIsNull)
                'compose the full user name
                m_UserFullName = m_UserFirstname + " " + m_UserLastName
                '----------------------------------
                rowUsers = dpPractitionerListSet.Users.NewUsersRow
                ' Only UserID, the composed full name and AccessLevelID are written into the row.
                rowUsers("UserID") = _
                            IIf(m__UserIDIsNull, System.Convert.DBNull, m_UserID)
                rowUsers.UserFullName = m_UserFullName
                rowUsers("AccessLevelID") = _
                           IIf(m__AccessLevelIDIsNull, System.Convert.DBNull, m_AccessLevelID)

                AddRowUsers()

                rowUsersCounter = rowUsersCounter + 1
                ' Advancing after the copy sets HasMoreRows to False once the last record has been
                ' read, which ends the loop.
                cmUsersSelect2.HasMoreRows = UsersSelect2.Read()
            End While

            UsersSelect2.Close()

            ' Disposes the store on the success path; the caller's Finally runs Cleanup again.
            Cleanup()

        End Sub

        Protected Sub Cleanup()
            ' Disposes the store created in the constructor; it runs after every fill and count.
            dsDefault.Dispose()
        End Sub

        Private Sub AddRowUsers()
            dpPractitionerListSet.Users.AddUsersRow(rowUsers)
            ' Accepting each row leaves it Unchanged rather than Added, so the loaded table
            ' reports no pending changes.
            rowUsers.AcceptChanges()
        End Sub

        Private Sub Init_order_Users()
            Order = New ArrayList()
            ' The default sort is AccessLevelID ascending, then UserID ascending.
            Order.Add(New OrderAttribute(Attribute.AccessLevelID, True))
            Order.Add(New OrderAttribute(Attribute.UserID, True))
        End Sub

        Public Shared Function GetAttributeName(ByVal attribute As Attribute) As String
            Dim res As String
            res = attributeNames(CType(attribute, Integer))
            Return res
        End Function

        ''' <summary>
        ''' Indexed by Attribute values: UserID is 0 and AccessLevelID is 1.
        ''' </summary>
        Private Shared attributeNames() As String = {"TM1.[UserID]", "TM1.[AccessLevelID]"}

        Private Sub Initialize()
            resourceManager = Deklarit.Utils.ResourceManager.Instance
            resourceManagerTables = New System.Resources.ResourceManager("Tables", System.Reflection.Assembly.GetExecutingAssembly)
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
            m__AccessLevelIDIsNull = False
            m_AccessLevelID = 0
            m__UserEnabledIsNull = False
            m_UserEnabled = False
            m__UserLastNameIsNull = False
            m_UserLastName = ""
            m__UserFirstnameIsNull = False
            m_UserFirstname = ""
            'compose the full user name
            m_UserFullName = ""
            ' An explicitly set Transaction takes precedence. Otherwise the one stored in the
            ' thread's named slot is used, which may be Nothing.
            If Transaction Is Nothing Then
                Transaction = CType(System.Threading.Thread.GetData(System.Threading.Thread.GetNamedDataSlot(DeklaritTransaction.TransactionSlotName)), System.Data.IDbTransaction)
            End If
        End Sub
    End Class

End Namespace
