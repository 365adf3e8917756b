' Loads the user list into the Users table of a typed dpUserListDataSet, optionally limited to
' enabled users, and offers a COUNT query with the same filter. It acts as a read-only
' IDataAdapter. The untyped Fill and FillPage fill a typed set and merge it into the caller's
' DataSet. The parameterless typed overloads take the filter from the EnabledUsersOnly fill
' parameter. Each fill ends in executePrivate, which builds the SQL from AV8Enabled and the Order
' list and reads rows through the DataStore created in the constructor; Cleanup then disposes that
' DataStore. Update throws, so changes cannot be written back.
Imports System.Security.Principal
Imports DeklaritLibrary
Imports DeklaritLibrarySqlServerCe
Namespace MPBF.SQLCE

Public Class dpUserListDataAdapter
  Inherits System.Object
  Implements  System.Data.IDataAdapter, IdpUserListDataAdapter


#Region "Declarations"

  ''' <summary>
  ''' The target set for the current fill; executePrivate adds rows to its Users table.
  ''' </summary>
  Private dpUserListSet As dpUserListDataSet

  ''' <summary>
  ''' This transaction is passed to GetReadWriteConnection. If it is Nothing at fill time,
  ''' Initialize takes one from the thread's named data slot.
  ''' </summary>
  Private daCurrentTransaction As System.Data.IDbTransaction
  Private filterCondition as String
  Private filterString as String
  Private filterStringCond as String 
  Private orderString as String
  Private reverseOrderString as String
  Private orderArray as System.Collections.ArrayList

  ''' <summary>
  ''' Created lazily by GetFillParameters. It holds the single EnabledUsersOnly value that the
  ''' parameterless Fill and FillPage overloads read.
  ''' </summary>
  Private fillDataParameters() As System.Data.SqlServerCe.SqlCeParameter

  Private rowUsers As dpUserListDataSet.UsersRow

  Private m_RecordCount As Integer
  ''' <summary>
  ''' Scratch fields for the current row. The IsNull flag for each value is set by the Db getters
  ''' and decides whether DBNull is written into the row.
  ''' </summary>
  Private m_UserID As Integer
  Private m_AccessLevelID As Integer

  Private scmdbuf as String

  Private sWhereString as String
  ''' <summary>
  ''' Copied from the enabledUsersOnly argument; executePrivate reads it to add the UserEnabled
  ''' condition.
  ''' </summary>
  Private AV8Enabled as Boolean
  Private m__UserIDIsNull as Boolean
  Private m__IsAdminIsNull as Boolean
  Private m_IsAdmin as Boolean
  Private m__AccessLevelIDIsNull as Boolean
  Private m__UserEnabledIsNull as Boolean
  Private m_UserEnabled as Boolean
  Private m__UserLastNameIsNull as Boolean
  Private m__UserFirstnameIsNull as Boolean
  Private m_UserLastName as String
  Private m_UserFirstname as String
  ''' <summary>
  ''' Built as the first name, a space and the last name. It is the only name column the row
  ''' receives.
  ''' </summary>
  Private m_UserFullName As String

#End Region

  ''' <summary>
  ''' Created once in the constructor and disposed by Cleanup after each fill or count.
  ''' </summary>
  Private dsDefault As Deklarit.Data.DataStore
  Private resourceManager As System.Resources.ResourceManager
  Private resourceManagerTables As System.Resources.ResourceManager

#Region "Attributes"
  Private connDefault As Deklarit.Data.ReadWriteConnection
  Private cmUsersSelect1 As Deklarit.Data.ReadWriteCommand
  Private UsersSelect1 As System.Data.IDataReader
  Private cmUsersSelect2 As Deklarit.Data.ReadWriteCommand
  Private UsersSelect2 As System.Data.IDataReader

#End Region

#Region "Attribute Names"
  'Attribute name list
  Private Shared attributeNames As String() = New String() {"[UserID]", _
     "[IsAdmin]", "[AccessLevelID]"}

  ''' <summary>
  ''' Returns the attribute name for the specific enumration
  ''' </summary>
  ''' <param name="attribute">Attribute of the file</param>
  ''' <returns><code>String</code></returns>
  Public Shared Function GetAttributeName(ByVal attribute As Attribute) As String
    ' The enum value indexes attributeNames directly, so the enum order must match the array; a
    ' value outside 0 to 2 throws IndexOutOfRangeException.
    Return attributeNames(attribute)
  End Function

#End Region

#Region "Inner classes and Enumerations"
  ''' <summary>
  ''' One sort key for Order. Its column text is resolved from attributeNames at construction, and
  ''' the one-argument form sorts ascending.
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

    Public Sub New(ByVal orderAttributeName As Attribute)
      Me.OrderAttributeName = orderAttributeName
      Me.OrderAttributeAscending = True
      Me.OrderAttributeString = attributeNames(Me.OrderAttributeName)
    End Sub
  End Class

  Public Enum Attribute
    UserID = 0
    IsAdmin = 1
    AccessLevelID = 2

  End Enum
#End Region

#Region "Constructors"


#End Region
  ''' <summary>
  ''' Set this before a fill to read inside an existing transaction. Once it is set, Initialize no
  ''' longer replaces it from the thread slot.
  ''' </summary>
  Public Property Transaction() As System.Data.IDbTransaction
    Get
      Return daCurrentTransaction
    End Get
    Set(ByVal Value As System.Data.IDbTransaction)
      daCurrentTransaction = Value
    End Set
  End Property
  ''' <summary>
  ''' Uses the same slot name that Initialize later reads the ambient transaction from. Order starts
  ''' empty, so no ORDER BY is added until items are put in it.
  ''' </summary>
  Public Sub New()
    MyBase.New()

    dsDefault = New Deklarit.Data.DataStore(New Deklarit.Data.SqlCeHandler(), Configuration.ConnectionString, DeklaritTransaction.TransactionSlotName)
    Init_order_Users()

    Me.orderString = dpUserListDataAdapter.GetOrderString(Me.Order, True)
    Me.reverseOrderString = dpUserListDataAdapter.GetOrderString(Me.Order, False)

  End Sub

#Region "Public Methods"

  ''' <summary>
  ''' Returns the attribute by which this adapter sorts.
  ''' </summary>
  ''' <value>
  ''' Possible values:
  ''' Attribute.UserID, Attribute.IsAdmin, Attribute.AccessLevelID
  ''' </value>
  Public Property Order() As System.Collections.ArrayList
    Get
      Return orderArray
    End Get
    Set(ByVal Value As System.Collections.ArrayList)
      orderArray = Value
    End Set
  End Property

  ''' <summary>
  ''' True keeps each item's direction and False inverts it. Example: UserID ascending plus
  ''' AccessLevelID descending gives " ORDER BY  [UserID],  [AccessLevelID] DESC" for True. An empty
  ''' list gives an empty string.
  ''' </summary>
  Public Shared Function GetOrderString(ByVal ListOrder As ArrayList, ByVal AscendingOrder As Boolean) As String
    Dim strRet As String = ""
    Dim anAtt As OrderAttribute
    Dim s As String = ""

    If ListOrder.Count > 0 Then
      s = " ORDER BY "
    End If

    For Each anAtt In ListOrder
      If (anAtt.OrderAttributeAscending = AscendingOrder) Then
        strRet = strRet & s & " " & anAtt.OrderAttributeString

      Else
        strRet = strRet & s & " " & anAtt.OrderAttributeString & " DESC"
      End If
      s = ", "
    Next

    Return strRet
  End Function

  ''' <summary>
  ''' Always returns Passthrough; the setter discards its value.
  ''' </summary>
  Public Property MissingMappingAction() As System.Data.MissingMappingAction Implements System.Data.IDataAdapter.MissingMappingAction
    Get
      Return System.Data.MissingMappingAction.Passthrough
    End Get
    Set(ByVal Value As System.Data.MissingMappingAction)

    End Set
  End Property

  ''' <summary>
  ''' Always returns Ignore; the setter discards its value.
  ''' </summary>
  Public Property MissingSchemaAction() As System.Data.MissingSchemaAction Implements System.Data.IDataAdapter.MissingSchemaAction
    Get
      Return System.Data.MissingSchemaAction.Ignore
    End Get
    Set(ByVal Value As System.Data.MissingSchemaAction)

    End Set
  End Property


  Public ReadOnly Property TableMappings() As System.Data.ITableMappingCollection Implements System.Data.IDataAdapter.TableMappings
    Get

      ' Returns a new empty collection on each read, so mappings added to it are not kept.
      Return New System.Data.Common.DataTableMappingCollection()
    End Get
  End Property

  ''' <summary>
  ''' Returns the tables already in dataSet without reading the database, and schemaType is not
  ''' used. An empty DataSet gives a zero-length array because the upper bound is -1.
  ''' </summary>
  Public Overridable Function FillSchema(ByVal dataSet As System.Data.DataSet, ByVal schemaType As System.Data.SchemaType) As System.Data.DataTable() Implements System.Data.IDataAdapter.FillSchema

    Dim arr(dataSet.Tables.Count - 1) As System.Data.DataTable

    dataSet.Tables.CopyTo(arr, 0)
    Return arr
  End Function

  Public Overridable Function Update(ByVal dataSet As System.Data.DataSet) As Integer Implements System.Data.IDataAdapter.Update
    ' The adapter only reads, so any write-back attempt throws.
    Throw New System.InvalidOperationException()
  End Function


  ''' <summary>
  ''' Builds the one-element array on the first call and returns that same array afterwards. A Value
  ''' the caller sets on it is therefore what the parameterless Fill and FillPage overloads read.
  ''' </summary>
  Public Overridable Function GetFillParameters() As System.Data.IDataParameter() Implements System.Data.IDataAdapter.GetFillParameters
    If (fillDataParameters Is Nothing) Then

      Dim EnabledUsersOnlyParam As System.Data.SqlServerCe.SqlCeParameter = New System.Data.SqlServerCe.SqlCeParameter("EnabledUsersOnly", System.Data.SqlDbType.Bit)
      Me.fillDataParameters = New System.Data.SqlServerCe.SqlCeParameter() {EnabledUsersOnlyParam}
    End If

    Return Me.fillDataParameters
  End Function

  Private Sub SetFillParameters(ByVal enabledUsersOnly As Boolean)
    ' The parameter value is written on every call. The query itself filters on the
    ' enabledUsersOnly argument through AV8Enabled, not on this parameter.
    If (fillDataParameters Is Nothing) Then
      GetFillParameters()
    End If
    fillDataParameters(0).Value = (enabledUsersOnly)
  End Sub

  ''' <summary>
  ''' Initialize runs first so the ambient transaction is picked up before the connection is
  ''' requested. A maxRows of -1 never equals the row counter, so every matching row is loaded.
  ''' Returns 0 whatever the row count, and Cleanup runs even if the query fails.
  ''' </summary>
  Public Overridable Function Fill(ByVal dataSet As dpUserListDataSet, ByVal enabledUsersOnly As Boolean) As Integer Implements IdpUserListDataAdapter.Fill

    Initialize()

    Try
      connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

      dpUserListSet = dataSet
      SetFillParameters(enabledUsersOnly)
      AV8Enabled = enabledUsersOnly

      Me.orderString = dpUserListDataAdapter.GetOrderString(Me.Order, True)
      Me.reverseOrderString = dpUserListDataAdapter.GetOrderString(Me.Order, False)

      executePrivate(0, -1)
    Finally
      Cleanup()
    End Try

    Return 0
  End Function

  ''' <summary>
  ''' Works like Fill but passes startRow and maxRows on to executePrivate, which skips and limits
  ''' the rows.
  ''' </summary>
  Public Overridable Function FillPage(ByVal dataSet As dpUserListDataSet, ByVal enabledUsersOnly As Boolean, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IdpUserListDataAdapter.FillPage

    Initialize()

    Try
      connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

      dpUserListSet = dataSet
      SetFillParameters(enabledUsersOnly)
      AV8Enabled = enabledUsersOnly

      Me.orderString = dpUserListDataAdapter.GetOrderString(Me.Order, True)
      Me.reverseOrderString = dpUserListDataAdapter.GetOrderString(Me.Order, False)

      executePrivate(startRow, maxRows)
    Finally
      Cleanup()
    End Try

    Return 0
  End Function

  ''' <summary>
  ''' Unlike Fill, this does not call Initialize, so it uses whatever Transaction already holds.
  ''' Cleanup disposes the DataStore afterwards.
  ''' </summary>
  Public Overridable Function GetRecordCount(ByVal enabledUsersOnly As Boolean) As Integer Implements IdpUserListDataAdapter.GetRecordCount
    Try
      SetFillParameters(enabledUsersOnly)
      Return GetInternalRecordCount(enabledUsersOnly)
    Finally
      Cleanup()
    End Try
  End Function

  Private Function GetInternalRecordCount(ByVal enabledUsersOnly As Boolean) As Integer
    connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

    scmdbuf = "SELECT COUNT(*) FROM [Users]"

    sWhereString = ""

    ' No condition comes before this one, so sWhereString is still blank and the branch without
    ' "and" is taken. The query then ends in " WHERE  ([UserEnabled] = 1)".
    If enabledUsersOnly Then
      If ("".TrimEnd(" "c) <> sWhereString.TrimEnd(" "c)) Then
        sWhereString = sWhereString & " and ([UserEnabled] = 1)"
      Else
        sWhereString = sWhereString & " ([UserEnabled] = 1)"
      End If
    End If

    If ("".TrimEnd(" "c) <> sWhereString.TrimEnd(" "c)) Then
      scmdbuf = scmdbuf & " WHERE " & sWhereString

    End If

    cmUsersSelect1 = connDefault.GetNewCommand(scmdbuf)
    cmUsersSelect1.ErrorMask = cmUsersSelect1.ErrorMask Or Deklarit.Data.ErrorMask.Lock
    ' Column 0 is read straight after FetchData with no Read call, and a NULL count is reported as
    ' 0.
    UsersSelect1 = cmUsersSelect1.FetchData

    If UsersSelect1.IsDBNull(0) Then
      m_RecordCount = 0
    Else
      m_RecordCount = UsersSelect1.GetInt32(0)
    End If
    UsersSelect1.Close()

    Return m_RecordCount
  End Function

  ''' <summary>
  ''' A typed set is filled directly. Any other DataSet gets a fresh typed set that is filled and
  ''' merged into it, and 0 is returned either way.
  ''' </summary>
  Public Overridable Function Fill(ByVal dataSet As System.Data.DataSet) As Integer Implements System.Data.IDataAdapter.Fill, IdpUserListDataAdapter.Fill
    dpUserListSet = TryCast(dataSet, dpUserListDataSet)
    If Not (dpUserListSet Is Nothing) Then
      Return Fill(dpUserListSet)
    Else
      dpUserListSet = New dpUserListDataSet()

      Fill(dpUserListSet)
      dataSet.Merge(dpUserListSet)
      Return 0
    End If
  End Function


  Public Overridable Function FillPage(ByVal dataSet As System.Data.DataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IdpUserListDataAdapter.FillPage
    dpUserListSet = TryCast(dataSet, dpUserListDataSet)
    If Not (dpUserListSet Is Nothing) Then

      Return FillPage(dpUserListSet, startRow, maxRows)
    Else
      dpUserListSet = New dpUserListDataSet()

      FillPage(dpUserListSet, startRow, maxRows)
      dataSet.Merge(dpUserListSet)
      Return 0
    End If
  End Function

  ''' <summary>
  ''' Takes the filter from the EnabledUsersOnly parameter. fillDataParameters must already exist,
  ''' from GetFillParameters or an earlier Fill or GetRecordCount, or ArgumentException is thrown.
  ''' Its Value must turn into text that Boolean.Parse accepts, such as True or False.
  ''' </summary>
  Public Overridable Function Fill(ByVal dataSet As dpUserListDataSet) As Integer Implements IdpUserListDataAdapter.Fill
    If Not (fillDataParameters Is Nothing) Then
      Fill(dataSet, Boolean.Parse((CType(fillDataParameters(0).Value, System.Object)).ToString()))
    Else

      Throw New ArgumentException()
    End If

    Return 0
  End Function

  ''' <summary>
  ''' Applies the same parameter rule as the one-argument typed Fill, then pages with startRow and
  ''' maxRows.
  ''' </summary>
  Public Overridable Function FillPage(ByVal dataSet As dpUserListDataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IdpUserListDataAdapter.FillPage
    If Not (fillDataParameters Is Nothing) Then
      FillPage(dataSet, Boolean.Parse((CType(fillDataParameters(0).Value, System.Object)).ToString()), startRow, maxRows)
    Else

      Throw New ArgumentException()
    End If

    Return 0
  End Function

  ''' <summary>
  ''' Builds the query from AV8Enabled and orderString, skips startRow rows, then copies up to
  ''' maxRows rows into Users. Example: startRow 10 and maxRows 5 skip ten rows and add rows 11 to
  ''' 15. A maxRows of 0 adds nothing, and any negative maxRows adds all remaining rows.
  ''' </summary>
  Public Sub executePrivate(ByVal startRow As Integer, ByVal maxRows As Integer)

    scmdbuf = "SELECT [UserID], [IsAdmin], [AccessLevelID], [UserEnabled], [UserLastName], " & _
              "[UserFirstname] FROM [Users]"

    sWhereString = ""

    If AV8Enabled Then
      If ("".TrimEnd(" "c) <> sWhereString.TrimEnd(" "c)) Then
        sWhereString = sWhereString & " and ([UserEnabled] = 1)"
      Else
        sWhereString = sWhereString & " ([UserEnabled] = 1)"
      End If
    End If

    If ("".TrimEnd(" "c) <> sWhereString.TrimEnd(" "c)) Then
      scmdbuf = scmdbuf & " WHERE " & sWhereString
    End If

    If (Me.orderString.TrimEnd(" "c) <> "".TrimEnd(" "c)) Then
      scmdbuf = scmdbuf & Me.orderString

    End If

    cmUsersSelect2 = connDefault.GetNewCommand(scmdbuf)
    cmUsersSelect2.ErrorMask = cmUsersSelect2.ErrorMask Or Deklarit.Data.ErrorMask.Lock
    UsersSelect2 = cmUsersSelect2.FetchData

    ' Each skipped row is passed over with Read. If startRow is larger than the row count,
    ' HasMoreRows turns False and nothing is added.
    While cmUsersSelect2.HasMoreRows AndAlso startRow > 0
      startRow -= 1
      cmUsersSelect2.HasMoreRows = UsersSelect2.Read
    End While

    Dim idx As Integer = 0

    While cmUsersSelect2.HasMoreRows AndAlso idx <> maxRows

      ' Each getter reports a NULL column through its ByRef flag, and the IIf calls below use that
      ' flag to store DBNull instead of the value.
      m_UserID = dsDefault.Db.GetInt32(UsersSelect2, 0, m__UserIDIsNull)
      m_IsAdmin = dsDefault.Db.GetBoolean(UsersSelect2, 1, m__IsAdminIsNull)
      m_AccessLevelID = dsDefault.Db.GetInt32(UsersSelect2, 2, m__AccessLevelIDIsNull)
      m_UserEnabled = dsDefault.Db.GetBoolean(UsersSelect2, 3, m__UserEnabledIsNull)
      m_UserLastName = dsDefault.Db.GetString(UsersSelect2, 4, m__UserLastNameIsNull)
      m_UserFirstname = dsDefault.Db.GetString(UsersSelect2, 5, m__UserFirstnameIsNull)

      ' Example: a first name of Ann and a last name of Lee give "Ann Lee".
      m_UserFullName = m_UserFirstname & " " & m_UserLastName


      rowUsers = dpUserListSet.Users.NewUsersRow()

      rowUsers("UserID") = IIf(m__UserIDIsNull, System.Convert.DBNull, m_UserID)

      rowUsers.UserFullName = m_UserFullName
      rowUsers("IsAdmin") = IIf(m__IsAdminIsNull, System.Convert.DBNull, m_IsAdmin)
      rowUsers("AccessLevelID") = IIf(m__AccessLevelIDIsNull, System.Convert.DBNull, m_AccessLevelID)
      AddRowUsers()
      idx += 1

      cmUsersSelect2.HasMoreRows = UsersSelect2.Read
    End While

    UsersSelect2.Close()
    Cleanup()

  End Sub
#End Region
#Region "Pseudo-Private Methods"

  ''' <summary>
  ''' No Nothing check is needed because the constructor always sets dsDefault.
  ''' </summary>
  Protected Sub Cleanup()
    dsDefault.Dispose()

  End Sub

  ''' <summary>
  ''' AcceptChanges marks the new row Unchanged, so loaded rows do not show up as pending additions
  ''' in GetChanges.
  ''' </summary>
  Private Sub AddRowUsers()
    dpUserListSet.Users.AddUsersRow(rowUsers)
    rowUsers.AcceptChanges()
  End Sub

#End Region

#Region "Class Private members"

  Private Sub Init_order_Users()
    Order = New System.Collections.ArrayList
  End Sub

#End Region

  ''' <summary>
  ''' Resets the filter flag and every per-row value and flag before a fill, so nothing carries over
  ''' from the previous call. If no Transaction is set, one is read from the thread's named data
  ''' slot, which may still leave it Nothing.
  ''' </summary>
  Private Sub Initialize()

    resourceManager = Deklarit.Utils.ResourceManager.Instance
    resourceManagerTables = New System.Resources.ResourceManager("Tables", System.Reflection.Assembly.GetExecutingAssembly())
    AV8Enabled = False

    scmdbuf = ""

    sWhereString = ""
    m_RecordCount = 0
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

    If Transaction Is Nothing Then
      Transaction = CType(System.Threading.Thread.GetData(System.Threading.Thread.GetNamedDataSlot(DeklaritTransaction.TransactionSlotName)), System.Data.IDbTransaction)
    End If
  End Sub

End Class
End Namespace
