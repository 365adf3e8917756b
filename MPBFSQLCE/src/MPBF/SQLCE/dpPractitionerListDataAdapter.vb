' Loads users with AccessLevelID 2 into the Users table of dpPractitionerListDataSet, optionally
' only those that are enabled. The typed Fill and FillPage that take enabledUsersOnly do the work.
' The DataSet overloads either cast the set or fill a fresh one and merge it. The overloads
' without a filter read the value stored earlier in fillDataParameters. The worker runs
' Initialize, gets a connection joined to the current transaction, copies the filter into
' AV8Enabled and recomputes the order strings. executePrivate then builds the SELECT, skips
' startRow rows and adds up to maxRows rows, each with a composed full name. GetRecordCount runs
' the matching COUNT query, and every entry point ends by disposing the store through Cleanup.
Imports System
Imports System.Data
Imports System.Data.Common
Imports System.Resources
Imports System.Reflection
Imports System.Collections
Imports Deklarit.Utils
Imports Deklarit.Data
Imports vellaLix.MPBF.SQLCE
Imports DeKlaritExpressions
Imports Deklarit
Imports DeklaritException

Namespace MPBF.SQLCE

Public Class dpPractitionerListDataAdapter
	Implements IDataAdapter, IdpPractitionerListDataAdapter

    ''' <summary>
    ''' The set of the current call; executePrivate adds rows to its Users table.
    ''' </summary>
    Private dpPractitionerListSet As dpPractitionerListDataSet


    ''' <summary>
    ''' Passed to GetReadWriteConnection so the queries run inside this transaction; when it is
    ''' unset, Initialize takes one from the thread's named data slot.
    ''' </summary>
    Private daCurrentTransaction As IDbTransaction


    Private filterCondition As String

    Private filterString As String

    Private filterStringCond As String

    Private orderString As String

    Private reverseOrderString As String

    Private orderArray As ArrayList


    ''' <summary>
    ''' A one-element array holding the EnabledUsersOnly bit. GetFillParameters creates it lazily,
    ''' and its Value is how the overloads without a filter learn which filter to apply.
    ''' </summary>
    Private fillDataParameters() As System.Data.SqlServerCe.SqlCeParameter


    Private rowUsers As dpPractitionerListDataSet.UsersRow


    Private m_RecordCount As Integer

    Private m_UserID As Integer

    Private m_AccessLevelID As Integer

    Private scmdbuf As String

    Private sWhereString As String

    ''' <summary>
    ''' A copy of enabledUsersOnly, read by executePrivate because that method takes no filter
    ''' argument.
    ''' </summary>
    Private AV8Enabled As Boolean

    ''' <summary>
    ''' Indexed by the Attribute enum value, so entries must stay in enum order.
    ''' </summary>
    Private Shared attributeNames() As String = _
       { _
        "[UserID]", _
        "[AccessLevelID]" _
       }


    Private dsDefault As DataStore

    Private resourceManager As System.Resources.ResourceManager

    Private resourceManagerTables As System.Resources.ResourceManager

    Private connDefault As ReadWriteConnection

    Private cmUsersSelect1 As ReadWriteCommand

    Private UsersSelect1 As IDataReader

    Private cmUsersSelect2 As ReadWriteCommand

    Private UsersSelect2 As IDataReader


    ''' <summary>
    ''' The Db getters set these flags for the current row; only the UserID and AccessLevelID flags
    ''' decide whether DBNull is written.
    ''' </summary>
    Private m__UserIDIsNull As Boolean

    Private m__AccessLevelIDIsNull As Boolean

    Private m__UserEnabledIsNull As Boolean

    Private m_UserEnabled As Boolean

    Private m__UserLastNameIsNull As Boolean

    Private m__UserFirstnameIsNull As Boolean

    Private m_UserLastName As String

    Private m_UserFirstname As String

    ''' <summary>
    ''' Built as first name, a space, then last name.
    ''' </summary>
    Private m_UserFullName As String


    Public Sub New()
        MyBase.New()
        ' The store is created once, here, rather than on each call.
        Me.dsDefault = New DataStore(New SqlCeHandler(), Configuration.ConnectionString, DeklaritTransaction.TransactionSlotName)
        Init_order_Users()
        ' With the default keys this gives " ORDER BY  [AccessLevelID],  [UserID]"; Fill and
        ' FillPage recompute it, so later changes to Order apply.
        Me.orderString = Me.GetOrderString(Me.Order, True)
        Me.reverseOrderString = Me.GetOrderString(Me.Order, False)
    End Sub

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


    Public Class OrderAttribute

        Public OrderAttributeName As dpPractitionerListDataAdapter.Attribute

        Public OrderAttributeAscending As Boolean

        Public OrderAttributeString As String

        Public Sub New(ByVal orderAttributeName As dpPractitionerListDataAdapter.Attribute, ByVal orderAttributeAscending As Boolean)
            MyBase.New()
            Me.OrderAttributeName = orderAttributeName
            Me.OrderAttributeAscending = orderAttributeAscending
            Me.OrderAttributeString = attributeNames(Me.OrderAttributeName)
        End Sub

        Public Sub New(ByVal orderAttributeName As dpPractitionerListDataAdapter.Attribute)
            MyBase.New()
            Me.OrderAttributeName = orderAttributeName
            Me.OrderAttributeAscending = True
            Me.OrderAttributeString = attributeNames(Me.OrderAttributeName)
        End Sub

    End Class


    ''' <summary>
    ''' Keys whose direction matches AscendingOrder are written plain, and the rest get DESC. With
    ''' the default keys, False gives " ORDER BY  [AccessLevelID] DESC,  [UserID] DESC".
    ''' </summary>
    Public Shared Function GetOrderString(ByVal ListOrder As ArrayList, ByVal AscendingOrder As Boolean) As String
        Dim oa As OrderAttribute
        Dim orderString As String = ""
        Dim sTempString As String = ""
        If ListOrder.Count > 0 Then
            sTempString = " ORDER BY "
        End If

        For Each oa In ListOrder
            If oa.OrderAttributeAscending = AscendingOrder Then
                orderString = orderString & sTempString & " " & oa.OrderAttributeString
            Else
                orderString = orderString & sTempString & " " & oa.OrderAttributeString & " " & "DESC"
            End If
            sTempString = ", "
        Next

        Return orderString
    End Function


    Public Enum Attribute
        UserID
        AccessLevelID
    End Enum

    Public Property MissingMappingAction() As MissingMappingAction Implements IDataAdapter.MissingMappingAction
        
        Get
            ' Always reports Passthrough; the setter discards the value.
            Return System.Data.MissingMappingAction.Passthrough
        End Get
        Set(ByVal Value As MissingMappingAction)
            ' do nothing
        End Set
    End Property

    Public Property MissingSchemaAction() As MissingSchemaAction Implements IDataAdapter.MissingSchemaAction
        
        Get
            Return System.Data.MissingSchemaAction.Ignore
        End Get
        Set(ByVal Value As MissingSchemaAction)
            ' do nothing
        End Set
    End Property

    Public ReadOnly Property TableMappings() As ITableMappingCollection Implements IDataAdapter.TableMappings
        Get
            ' A new empty collection is returned on each read, so mappings added by a caller are
            ' not kept.
            Return New DataTableMappingCollection()
        End Get
    End Property


    Public Overridable Function FillSchema(ByVal dataSet As DataSet, ByVal schemaType As SchemaType) As DataTable() Implements IDataAdapter.FillSchema
        ' Returns the set's existing tables without touching the database, and ignores schemaType;
        ' an empty set yields a zero-length array.
        Dim newList(dataSet.Tables.Count - 1) As DataTable
        dataSet.Tables.CopyTo(newList, 0)
        Return newList
    End Function


    Public Overridable Function Update(ByVal dataSet As DataSet) As Integer Implements IDataAdapter.Update
        ' Always throws, because this adapter only reads.
        Throw New System.InvalidOperationException
    End Function

    Public Overridable Function GetFillParameters() As IDataParameter() Implements IDataAdapter.GetFillParameters
        ' The same array is returned every time, so a caller can set its Value and then call a
        ' Fill overload without a filter; until then, Value is Nothing.
        If Me.fillDataParameters Is Nothing Then
            Dim p0 As New System.Data.SqlServerCe.SqlCeParameter("EnabledUsersOnly", SqlDbType.Bit)
            Me.fillDataParameters = New System.Data.SqlServerCe.SqlCeParameter() {p0}
        End If
        Return Me.fillDataParameters
    End Function

    Private Sub SetFillParameters( _
             ByVal enabledUsersOnly As Boolean)
        If Me.fillDataParameters Is Nothing Then
            Me.GetFillParameters()
        End If
        ' Creates the array first if needed, then overwrites the stored filter.
        Me.fillDataParameters(0).Value = enabledUsersOnly
    End Sub


    Public Overridable Function Fill( _
        ByVal dataSet As dpPractitionerListDataSet, _
        ByVal enabledUsersOnly As Boolean) As Integer Implements IdpPractitionerListDataAdapter.Fill

        ' Resets the row state and may pick up the thread's transaction, so it must run before the
        ' connection is fetched.
        Me.Initialize()

        ' Fetch a connection on the default DataStore.
        Try
            Me.connDefault = Me.dsDefault.GetReadWriteConnection(Me.daCurrentTransaction)

            ' Initialize the data set in the adapter.
            Me.dpPractitionerListSet = dataSet

            ' Save parameters.
            SetFillParameters(enabledUsersOnly)
            Me.AV8Enabled = enabledUsersOnly

            orderString = Me.GetOrderString(Me.Order, True)
            reverseOrderString = Me.GetOrderString(Me.Order, False)


            ' Cargamos los datos
            Me.executePrivate(0, -1)

        Finally

            ' The Finally block disposes the store even when the query throws.
            Me.Cleanup()
        End Try

        ' Returns 0, not the number of rows loaded.
        Return 0
    End Function


    Public Overridable Function FillPage( _
        ByVal dataSet As dpPractitionerListDataSet, _
        ByVal enabledUsersOnly As Boolean, _
        ByVal startRow As Integer, _
        ByVal maxRows As Integer) As Integer Implements IdpPractitionerListDataAdapter.FillPage

        Me.Initialize()

        ' Fetch a connection on the default DataStore.
        Try
            Me.connDefault = Me.dsDefault.GetReadWriteConnection(Me.daCurrentTransaction)

            ' Initialize the data set in the adapter.
            Me.dpPractitionerListSet = dataSet

            ' Save parameters.
            SetFillParameters(enabledUsersOnly)
            Me.AV8Enabled = enabledUsersOnly

            orderString = Me.GetOrderString(Me.Order, True)
            reverseOrderString = Me.GetOrderString(Me.Order, False)

            ' Cargamos los datos
            Me.executePrivate(startRow, maxRows)

        Finally
            Me.Cleanup()
        End Try

        Return 0
    End Function

    ' Obtiene el número de registros que serían leidos para los filtros establecido, es decir, el
    ' máximo número de registros.
    Public Overridable Function GetRecordCount( _
            ByVal enabledUsersOnly As Boolean) As Integer Implements IdpPractitionerListDataAdapter.GetRecordCount

        ' Does not call Initialize, so it uses whatever daCurrentTransaction already holds.
        Try
            ' Save parameters.
            SetFillParameters(enabledUsersOnly)

            GetRecordCount = GetInternalRecordCount(enabledUsersOnly)

        Finally

            Me.Cleanup()
        End Try

    End Function


    Private Function GetInternalRecordCount( _
            ByVal enabledUsersOnly As Boolean) As Integer


        ' Gets a connection
        Me.connDefault = Me.dsDefault.GetReadWriteConnection(Me.daCurrentTransaction)

        ' Create the command text for a RecordCount
        Me.scmdbuf = "SELECT COUNT(*) FROM [Users]"
        ' Uses the same fixed condition and optional UserEnabled filter as executePrivate, so the
        ' count matches what Fill would load.
        Me.scmdbuf = Me.scmdbuf & " WHERE ([AccessLevelID] = 2)"

        ' Apply filter on RecordCount.
        Me.sWhereString = ""
        If enabledUsersOnly Then
            Me.sWhereString = Me.sWhereString & " and ([UserEnabled] = 1)"
        End If

        Me.scmdbuf = Me.scmdbuf & Me.sWhereString

        Me.cmUsersSelect1 = Me.connDefault.GetNewCommand(Me.scmdbuf, False)
        Me.cmUsersSelect1.ErrorMask = Me.cmUsersSelect1.ErrorMask Or ErrorMask.NoErrors
        ' Column 0 of the single COUNT row is read below, and DBNull becomes 0.
        Me.UsersSelect1 = Me.cmUsersSelect1.FetchData()

        ' Gets its results
        If Me.UsersSelect1.IsDBNull(0) Then
            Me.m_RecordCount = 0
        Else
            Me.m_RecordCount = Me.UsersSelect1.GetInt32(0)
        End If

        Me.UsersSelect1.Close()

        Return Me.m_RecordCount
    End Function

    Public Overridable Function Fill(ByVal dataSet As DataSet) As Integer Implements IDataAdapter.Fill, IdpPractitionerListDataAdapter.Fill

        ' TryCast yields Nothing for any other DataSet type.
        Me.dpPractitionerListSet = TryCast(dataSet, dpPractitionerListDataSet)

        If Not Me.dpPractitionerListSet Is Nothing Then
            Return Me.Fill(Me.dpPractitionerListSet)
        Else
            ' For an untyped set, a fresh typed set is filled and then merged in, so the caller's
            ' set receives the Users table and its rows.
            Me.dpPractitionerListSet = New dpPractitionerListDataSet()
            Me.Fill(Me.dpPractitionerListSet)
            dataSet.Merge(Me.dpPractitionerListSet)

            Return 0
        End If
    End Function

    Public Overridable Function FillPage(ByVal dataSet As DataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IdpPractitionerListDataAdapter.FillPage
    
        Me.dpPractitionerListSet = TryCast(dataSet, dpPractitionerListDataSet)

        If Not Me.dpPractitionerListSet Is Nothing Then
            Return Me.FillPage(Me.dpPractitionerListSet, startRow, maxRows)
        Else
            Me.dpPractitionerListSet = New dpPractitionerListDataSet
            Me.FillPage(Me.dpPractitionerListSet, startRow, maxRows)
            dataSet.Merge(Me.dpPractitionerListSet)

            Return 0
        End If
    End Function

    ''' <summary>
    ''' The filter is parsed from the string form of fillDataParameters(0).Value, so it must already
    ''' hold a Boolean. If the array was never created, this throws ArgumentException.
    ''' </summary>
    Public Overridable Function Fill(ByVal dataSet As dpPractitionerListDataSet) As Integer Implements IdpPractitionerListDataAdapter.Fill
   
        If Not fillDataParameters Is Nothing Then
            Me.Fill( _
                dataSet, _
                Boolean.Parse(Me.fillDataParameters(0).Value.ToString()) _
            )
        Else
            Throw New System.ArgumentException
        End If

        Return 0
    End Function

    ''' <summary>
    ''' Same rule as the Fill above: the stored parameter must exist and hold a Boolean.
    ''' </summary>
    Public Overridable Function FillPage(ByVal dataSet As dpPractitionerListDataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IdpPractitionerListDataAdapter.FillPage
    
        If Not fillDataParameters Is Nothing Then
            Me.FillPage( _
                dataSet, _
                Boolean.Parse(Me.fillDataParameters(0).Value.ToString()), _
                startRow, _
                maxRows _
            )
        Else
            Throw New System.ArgumentException
        End If

        Return 0
    End Function

    ''' <summary>
    ''' Expects connDefault, dpPractitionerListSet, AV8Enabled and orderString to be prepared by the
    ''' caller.
    ''' </summary>
    Public Sub executePrivate( _
                               ByVal startRow As Integer, _
                               ByVal maxRows As Integer)
        ' Create the appropriate command text.
        Me.scmdbuf = "SELECT [UserID], [AccessLevelID], [UserEnabled], [UserLastName], [UserFirstname] FROM [Users]"

        Me.scmdbuf = Me.scmdbuf & " WHERE ([AccessLevelID] = 2)"

        ' Handle the filter parameters.
        Me.sWhereString = ""
        If Me.AV8Enabled Then
            Me.sWhereString = Me.sWhereString & " and ([UserEnabled] = 1)"
        End If

        Me.scmdbuf = Me.scmdbuf & Me.sWhereString

        Dim i As Integer
        If Me.orderString.TrimEnd(" "c) <> "".TrimEnd(" "c) Then
            Me.scmdbuf = Me.scmdbuf & Me.orderString
        End If

        ' Use this line to execute a query for SELECT type statements.

        Me.cmUsersSelect2 = Me.connDefault.GetNewCommand(Me.scmdbuf, False)
        Me.cmUsersSelect2.ErrorMask = Me.cmUsersSelect2.ErrorMask Or ErrorMask.NoErrors
        Me.UsersSelect2 = Me.cmUsersSelect2.FetchData()

        ' Skip to the specified start row.
        While (Me.cmUsersSelect2.HasMoreRows AndAlso (startRow > 0))
            startRow = startRow - 1
            Me.cmUsersSelect2.HasMoreRows = Me.UsersSelect2.Read()
        End While

        ' Fill in the data set.
        i = 0
        ' A negative maxRows never equals i, so all remaining rows are read; 0 loads none.
        While (Me.cmUsersSelect2.HasMoreRows AndAlso (i <> maxRows))

            ' Retrieve the value of each column from the data reader.
            Me.m_UserID = Me.dsDefault.Db.GetInt32((Me.UsersSelect2), 0, Me.m__UserIDIsNull)
            Me.m_AccessLevelID = Me.dsDefault.Db.GetInt32((Me.UsersSelect2), 1, Me.m__AccessLevelIDIsNull)
            Me.m_UserEnabled = Me.dsDefault.Db.GetBoolean((Me.UsersSelect2), 2, Me.m__UserEnabledIsNull)
            Me.m_UserLastName = Me.dsDefault.Db.GetString((Me.UsersSelect2), 3, Me.m__UserLastNameIsNull)
            Me.m_UserFirstname = Me.dsDefault.Db.GetString((Me.UsersSelect2), 4, Me.m__UserFirstnameIsNull)

            ' For example, "Ana" and "Ruiz" give "Ana Ruiz".
            Me.m_UserFullName = m_UserFirstname & " " & m_UserLastName

            ' Create a new row.
            Me.rowUsers = Me.dpPractitionerListSet.Users.NewUsersRow

            ' Fill in the data set values for each column.
            Me.rowUsers("UserID") = IIf(Me.m__UserIDIsNull, DBNull.Value, Me.m_UserID)

            Me.rowUsers.UserFullName = Me.m_UserFullName

            Me.rowUsers("AccessLevelID") = IIf(Me.m__AccessLevelIDIsNull, DBNull.Value, Me.m_AccessLevelID)

            ' Add the row.
            Me.AddRowUsers()
            
            i = i + 1

            Me.cmUsersSelect2.HasMoreRows = Me.UsersSelect2.Read()

        End While

        ' Close the SQLCEDataReader object
        Me.UsersSelect2.Close()

        ' Fill and FillPage also call Cleanup in their Finally blocks.
        Me.Cleanup()

    End Sub

    Protected Sub Cleanup()
        Me.dsDefault.Dispose()
    End Sub

    Private Sub AddRowUsers()
        Me.dpPractitionerListSet.Users.AddUsersRow(Me.rowUsers)
        ' AcceptChanges marks the row Unchanged, so GetChanges does not report loaded rows as new.
        Me.rowUsers.AcceptChanges()
    End Sub

    Private Sub Init_order_Users()
        Me.Order = New ArrayList()
        ' The default sort is AccessLevelID ascending, then UserID ascending.
        Me.Order.Add(New OrderAttribute(dpPractitionerListDataAdapter.Attribute.AccessLevelID, True))
        Me.Order.Add(New OrderAttribute(dpPractitionerListDataAdapter.Attribute.UserID, True))
    End Sub


    Public Shared Function GetAttributeName( _
             ByVal attribute As dpPractitionerListDataAdapter.Attribute) _
         As String
        Return attributeNames(attribute)
    End Function

    Private Sub Initialize()
        Me.resourceManager = Deklarit.Utils.ResourceManager.Instance
        Me.resourceManagerTables = New System.Resources.ResourceManager("Tables", _
            System.Reflection.Assembly.GetExecutingAssembly)

        Me.AV8Enabled = False
        Me.scmdbuf = ""
        Me.sWhereString = ""
        Me.m_RecordCount = 0

        Me.m__UserIDIsNull = False
        Me.m_UserID = 0
        Me.m__AccessLevelIDIsNull = False
        Me.m_AccessLevelID = 0
        Me.m__UserEnabledIsNull = False
        Me.m_UserEnabled = False

        Me.m__UserLastNameIsNull = False
        Me.m_UserLastName = ""
        Me.m__UserFirstnameIsNull = False
        Me.m_UserFirstname = ""
        Me.m_UserFullName = ""


        ' Only when no transaction is set, this picks up one stored in the thread's named slot; an
        ' empty slot leaves it Nothing.
        If Me.Transaction Is Nothing Then
            Me.Transaction = CType(System.Threading.Thread.GetData(System.Threading.Thread.GetNamedDataSlot(DeklaritTransaction.TransactionSlotName)), IDbTransaction)
        End If
    End Sub
End Class

End Namespace
