Option Explicit On 
Option Strict Off

Imports Deklarit.Data
Imports Deklarit.Utils
Imports System
Imports System.Data
Imports System.Data.SqlClient
Imports System.Data.SqlTypes
Imports System.Resources
Imports System.Runtime.InteropServices

Namespace MPBF.SQL
''' <summary>
''' Read-only adapter that loads one client's contacts, joined to the client's name, into a
''' dpClientContactsDataSet. It supports an optional Filter, Order and paging.
''' </summary>
Public Class dpClientContactsDataAdapter
    Implements IDataAdapter
    Implements IdpClientContactsDataAdapter

#Region " Declarations "

  Private dpClientContactsSet As dpClientContactsDataSet

  'The Transaction Object that is currently in use
  Private daCurrentTransaction As IDbTransaction

  'This defines a normal filter condition
  Private filterCondition As String
  'This defines the resulting WHERE-like (afr)
  Private filterString As String
  Private filterStringCond As String

  'Just one
  Private orderString As String
  'the mirror orderString
  Private reverseOrderString As String
  Private orderArray As ArrayList

  'The row that is currently being filled
  Private rowContacts As dpClientContactsDataSet.ContactsRow

  'Attributes
  Public Enum Attribute
    ''' <summary>
    ''' Values index attributeNames, so the enum and the array must keep the same order.
    ''' </summary>
    ClientGUID = 0
    ContactGUID = 1
    ContactTypeID = 2
    ContactDate = 3
    ContactTime = 4
    MessageDetail = 5
    LetterID = 6
    SMSMsgID = 7
    SMSSessionID = 8
    SMSResult = 9
    FriendlyClientID = 10
    PreferredName = 11
  End Enum

  'Names of the attributes
  Private Shared attributeNames As String() = { _
    "T1.[ClientGUID]", _
    "T1.[ContactGUID]", _
    "T1.[ContactTypeID]", _
    "T1.[ContactDate]", _
    "T1.[ContactTime]", _
    "T1.[MessageDetail]", _
    "T1.[LetterID]", _
    "T1.[SMSMsgID]", _
    "T1.[SMSSessionID]", _
    "T1.[SMSResult]", _
    "T2.[FriendlyClientID]", _
    "T2.[PreferredName]" _
  }

  Public Class OrderAttribute
    Public OrderAttributeName As dpClientContactsDataAdapter.Attribute
    Public OrderAttributeAscending As Boolean
    Public OrderAttributeString As String
    Public Sub New(ByVal orderAttributeName As dpClientContactsDataAdapter.Attribute, ByVal orderAttributeAscending As Boolean)
      Me.OrderAttributeName = orderAttributeName
      Me.OrderAttributeAscending = orderAttributeAscending
      ' The column text is fixed at construction. An attribute value outside 0 to 11 throws
      ' IndexOutOfRangeException.
      Me.OrderAttributeString = attributeNames(Me.OrderAttributeName)
    End Sub
    Public Sub New(ByVal orderAttributeName As dpClientContactsDataAdapter.Attribute)
      Me.OrderAttributeName = orderAttributeName
      Me.OrderAttributeAscending = True
      Me.OrderAttributeString = attributeNames(Me.OrderAttributeName)
    End Sub
  End Class

  'Create the Tables object, that holds all table names
  'Note that the table name should be used, as this is 
  'Referenced inside a strong typed DataAdapter.
  'This should be fixed for all adapters adapted from the current,
  'because a weak referenced resource could be replaced
  'by an equivalent resource with a completely different name.

#End Region

  Public Sub New()
    Me.Init_order_Contacts()
    Me.orderString = Me.GetOrderString(Me.Order, True)
    Me.reverseOrderString = Me.GetOrderString(Me.Order, False)
  End Sub

  Public Property Transaction() As IDbTransaction
    Get
      Transaction = Me.daCurrentTransaction
    End Get
    Set(ByVal Value As IDbTransaction)
      Me.daCurrentTransaction = Value
    End Set
  End Property

#Region " IDataAdapter "

  Public Property MissingMappingAction() As System.Data.MissingMappingAction Implements IDataAdapter.MissingMappingAction
    Get
      ' The setter discards its value, so this always reports Passthrough.
      MissingMappingAction = System.Data.MissingMappingAction.Passthrough
    End Get
    Set(ByVal Value As System.Data.MissingMappingAction)
    End Set
  End Property

  Public Property MissingSchemaAction() As System.Data.MissingSchemaAction Implements IDataAdapter.MissingSchemaAction
    Get
      ' The setter discards its value, so this always reports Ignore.
      MissingSchemaAction = System.Data.MissingSchemaAction.Ignore
    End Get
    Set(ByVal Value As System.Data.MissingSchemaAction)
    End Set
  End Property

  Public ReadOnly Property TableMappings() As ITableMappingCollection Implements IDataAdapter.TableMappings
    Get
      ' A new empty collection is returned on each call, so mappings added to it are not kept.
      TableMappings = New System.Data.Common.DataTableMappingCollection()
    End Get
  End Property

  Public Overridable Function FillSchema(ByVal dataSet As DataSet, ByVal schemaType As SchemaType) As DataTable() Implements IDataAdapter.FillSchema
    Dim tables(dataSet.Tables.Count - 1) As DataTable
    dataSet.Tables.CopyTo(tables, 0)
    FillSchema = tables
  End Function

  Public Overridable Function Update(ByVal dataSet As DataSet) As Integer Implements IDataAdapter.Update
    ' This adapter is read-only. Any attempt to write back throws.
    Throw New InvalidOperationException()
  End Function

#End Region

  'Fill parameters contain all the stuf to execute the query
  Private fillDataParameters() As SqlParameter
  Public Overridable Function GetFillParameters() As IDataParameter() Implements IDataAdapter.GetFillParameters
    If Me.fillDataParameters Is Nothing Then
      Dim paramClientGUID As New SqlParameter("@ClientGUID", SqlDbType.UniqueIdentifier)
      Me.fillDataParameters = New SqlParameter() {paramClientGUID}
    End If
    Return Me.fillDataParameters
  End Function

  Private Sub SetFillParameters(ByVal clientGUID As Guid)

    ' GetFillParameters builds the array only when it is Nothing; every call stores its clientGUID.
    'Actually, we should set the value,
    'So that this becomes a partial defined query
    Me.GetFillParameters()
    Me.fillDataParameters(0).Value = clientGUID
  End Sub

  Public Overridable Function Fill(ByVal dataSet As dpClientContactsDataSet, ByVal clientGUID As Guid) As Integer Implements IdpClientContactsDataAdapter.Fill
    Me.Initialize()

    'Init the DataStore object
    Try
      Me.connDefault = Me.dsDefault.GetReadWriteConnection(daCurrentTransaction)
      Me.dpClientContactsSet = dataSet

      Me.SetFillParameters(clientGUID)
      Me.AV8ClientG = clientGUID
      ' Rebuilt on every fill, so changes made to Order after construction take effect.
      orderString = Me.GetOrderString(Me.Order, True)
      reverseOrderString = Me.GetOrderString(Me.Order, False)

      executePrivate(0, -1)
    Finally
      Me.Cleanup()
    End Try
    ' Always returns 0, whatever the number of rows loaded.
    Return 0


  End Function

  Public Overridable Function FillPage(ByVal dataSet As dpClientContactsDataSet, ByVal clientGUID As Guid, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IdpClientContactsDataAdapter.FillPage
    Me.Initialize()

    'Init the DataStore object
    Try
      Me.connDefault = Me.dsDefault.GetReadWriteConnection(daCurrentTransaction)
      Me.dpClientContactsSet = dataSet

      Me.SetFillParameters(clientGUID)
      Me.AV8ClientG = clientGUID
      orderString = Me.GetOrderString(Me.Order, True)
      reverseOrderString = Me.GetOrderString(Me.Order, False)

      executePrivate(startRow, maxRows)
    Finally
      Me.Cleanup()
    End Try
    Return 0


  End Function

#Region " Read command section Select1 "

  ''' <summary>
  ''' Does not run Initialize, so it uses whatever Transaction is already set on the adapter.
  ''' </summary>
  Public Overridable Function GetRecordCount(ByVal clientGUID As Guid) As Integer Implements IdpClientContactsDataAdapter.GetRecordCount
    Try
      Me.SetFillParameters(clientGUID)
      Return Me.GetInternalRecordCount(clientGUID)
    Finally
      Me.Cleanup()
    End Try
  End Function

  Private Function GetInternalRecordCount(ByVal clientGUID As Guid) As Integer
    connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

    Dim whereString As String
    whereString = " WHERE " & filterString & "  T1.[ClientGUID] = @ClientGUID"
        ' The count applies Filter and the client condition, as Fill does.
        scmdbuf = "SELECT COUNT(*) FROM ([Contacts] T1 INNER JOIN [Client] T2 ON T2.[ClientGUID] = T1.[ClientGUID])" _
        & whereString _
        & "  "

        Me.cmContactsSelect1 = Me.connDefault.GetNewCommand(scmdbuf, False)
    'Define the Parameters
    If cmContactsSelect1.IDbCommand.Parameters.Count = 0 Then
      ' The parameter is only added when the command has none, so a reused command never gets a
      ' second one.
      cmContactsSelect1.IDbCommand.Parameters.Add(New SqlParameter("@ClientGUID", SqlDbType.UniqueIdentifier))
    End If

    'Fill the parameters
    cmContactsSelect1.SetParameter(0, clientGUID)
    cmContactsSelect1.ErrorMask = cmContactsSelect1.ErrorMask Or Deklarit.Data.ErrorMask.RowNotFound

        ContactsSelect1 = Me.cmContactsSelect1.FetchData()

    ' A null aggregate is reported as a count of 0.
    If ContactsSelect1.IsDBNull(0) Then
      Me.m_RecordCount = 0
    Else
      Me.m_RecordCount = ContactsSelect1.GetInt32(0)
    End If

    ContactsSelect1.Close()
    Return Me.m_RecordCount
  End Function

  ''' <summary>
  ''' An untyped DataSet is filled through a temporary typed set and then merged in. The return
  ''' value is 0 in both branches, not a row count.
  ''' </summary>
  Public Overridable Function Fill(ByVal dataSet As DataSet) As Integer Implements IDataAdapter.Fill, IdpClientContactsDataAdapter.Fill
    'Check this is a strong typed DataSet
    Me.dpClientContactsSet = TryCast(dataSet, dpClientContactsDataSet)

    If Not Me.dpClientContactsSet Is Nothing Then
      'A strong typed dataset, so the implementation is simple
      Return Me.Fill(Me.dpClientContactsSet)
    Else
      Me.dpClientContactsSet = New dpClientContactsDataSet()
      Me.Fill(Me.dpClientContactsSet)
      dataSet.Merge(Me.dpClientContactsSet)
      Return 0
    End If
  End Function

  Public Overridable Function FillPage(ByVal dataSet As DataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IdpClientContactsDataAdapter.FillPage
    'Check this is a strong typed DataSet
    Me.dpClientContactsSet = TryCast(dataSet, dpClientContactsDataSet)

    If Not Me.dpClientContactsSet Is Nothing Then
      'A strong typed dataset, so the implementation is simple
      Return Me.FillPage(Me.dpClientContactsSet, startRow, maxRows)
    Else
      Me.dpClientContactsSet = New dpClientContactsDataSet()
      Me.FillPage(Me.dpClientContactsSet, startRow, maxRows)
      dataSet.Merge(Me.dpClientContactsSet)
      Return 0
    End If
  End Function


  ''' <summary>
  ''' Reuses the GUID stored by the latest Fill, FillPage or GetRecordCount call on this instance.
  ''' Before any such call, fillDataParameters is Nothing and this throws ArgumentException.
  ''' </summary>
  Public Overridable Function Fill(ByVal dataSet As dpClientContactsDataSet) As Integer Implements IdpClientContactsDataAdapter.Fill
    'Get parameters
    If Not Me.fillDataParameters Is Nothing Then
      Me.Fill(dataSet, New Guid(Me.fillDataParameters(0).Value.ToString))
    Else
      Throw New System.ArgumentException()
    End If
    Return 0
  End Function

  Public Overridable Function FillPage(ByVal dataSet As dpClientContactsDataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IdpClientContactsDataAdapter.FillPage
    'Get parameters
    If Not Me.fillDataParameters Is Nothing Then
      Me.FillPage(dataSet, New Guid(Me.fillDataParameters(0).Value.ToString), startRow, maxRows)
    Else
      Throw New System.ArgumentException()
    End If
    Return 0
  End Function

  ''' <summary>
  ''' Loads the requested page into dpClientContactsSet. Callers must have set connDefault,
  ''' dpClientContactsSet, AV8ClientG and orderString first, as Fill and FillPage do.
  ''' </summary>
  Public Sub executePrivate(ByVal startRow As Integer, ByVal maxRows As Integer)
    '  FillCriteria is outside the Read command...
    m_WhereString = " WHERE " _
      & filterString _
      & "  T1.[ClientGUID] = @ClientGUID"

    'Create skeleton read command
    Me.scmdbuf = "SELECT T1.[ClientGUID], T1.[ContactGUID], T1.[ContactTypeID], T1.[ContactDate], T1.[ContactTime], T1.[MessageDetail], T1.[LetterID], T1.[SMSMsgID], T1.[SMSSessionID], T1.[SMSResult], T2.[FriendlyClientID], T2.[PreferredName] FROM ([Contacts] T1 INNER JOIN [Client] T2 ON T2.[ClientGUID] = T1.[ClientGUID])" _
      & m_WhereString _
      & " " _
      & orderString _
      & "  "

    'Define the command
    Me.cmContactsSelect2 = Me.connDefault.GetNewCommand(scmdbuf, False)
    'Define the Parameters
    If cmContactsSelect2.IDbCommand.Parameters.Count = 0 Then
      cmContactsSelect2.IDbCommand.Parameters.Add(New SqlParameter("@ClientGUID", SqlDbType.UniqueIdentifier))
    End If

    'Fill the parameters
    cmContactsSelect2.SetParameter(0, Me.AV8ClientG)
    cmContactsSelect2.ErrorMask = cmContactsSelect2.ErrorMask Or Deklarit.Data.ErrorMask.RowNotFound

    'Fill DataSet via the DataReader
    Me.ContactsSelect2 = Me.cmContactsSelect2.FetchData()

    ' Skips the first startRow rows by reading past them on the client. A negative or zero
    ' startRow skips nothing. When fewer rows exist than startRow, the loop ends with HasMoreRows
    ' false and no rows are added.
    While cmContactsSelect2.HasMoreRows AndAlso startRow > 0
      startRow -= 1
      cmContactsSelect2.HasMoreRows = Me.ContactsSelect2.Read()
    End While

    'Process all rows
    Dim countRows As Integer = 0
    ' maxRows of -1 never equals countRows, which starts at 0 and only grows, so every remaining
    ' row is loaded. Example: startRow 20, maxRows 10 adds rows 21 to 30 of the ordered result.
    ' maxRows 0 adds none.
    While cmContactsSelect2.HasMoreRows AndAlso countRows <> maxRows

      'This implies a fully defined Select

      Me.m_ClientGUID = Me.dsDefault.Db.GetGuidNE(Me.ContactsSelect2, 0, Me.m__ClientGUIDIsNull)
      Me.m_ContactGUID = Me.dsDefault.Db.GetGuidNE(Me.ContactsSelect2, 1, Me.m__ContactGUIDIsNull)
      Me.m_ContactTypeID = Me.dsDefault.Db.GetInt32(Me.ContactsSelect2, 2, Me.m__ContactTypeIDIsNull)
      Me.m_ContactDate = Me.dsDefault.Db.GetDateTime(Me.ContactsSelect2, 3, Me.m__ContactDateIsNull)
      Me.m_ContactTime = Me.dsDefault.Db.GetDateTime(Me.ContactsSelect2, 4, Me.m__ContactTimeIsNull)
      Me.m_MessageDetail = Me.dsDefault.Db.GetString(Me.ContactsSelect2, 5, Me.m__MessageDetailIsNull)
      Me.m_LetterID = Me.dsDefault.Db.GetInt32(Me.ContactsSelect2, 6, Me.m__LetterIDIsNull)
      Me.m_SMSMsgID = Me.dsDefault.Db.GetString(Me.ContactsSelect2, 7, Me.m__SMSMsgIDIsNull)
      Me.m_SMSSessionID = Me.dsDefault.Db.GetString(Me.ContactsSelect2, 8, Me.m__SMSSessionIDIsNull)
      Me.m_SMSResult = Me.dsDefault.Db.GetInt32(Me.ContactsSelect2, 9, Me.m__SMSResultIsNull)
      Me.m_FriendlyClientID = Me.dsDefault.Db.GetString(Me.ContactsSelect2, 10, Me.m__FriendlyClientIDIsNull)
      Me.m_PreferredName = Me.dsDefault.Db.GetString(Me.ContactsSelect2, 11, Me.m__PreferredNameIsNull)

      'load columns from joined relation(s)
      m_FriendlyClientID = Me.dsDefault.Db.GetString(Me.ContactsSelect2, 10, Me.m__FriendlyClientIDIsNull)
      m_PreferredName = Me.dsDefault.Db.GetString(Me.ContactsSelect2, 11, Me.m__PreferredNameIsNull)

      Me.rowContacts = Me.dpClientContactsSet.Contacts.NewContactsRow()

      ' Each column's null flag decides between DBNull and the value just read. The flag is set by
      ' the read for that column.
      If Me.m__ClientGUIDIsNull Then
        Me.rowContacts("ClientGUID") = IIf(m__ClientGUIDIsNull, Convert.DBNull, m_ClientGUID)
      Else
        Me.rowContacts("ClientGUID") = m_ClientGUID
      End If
      If Me.m__ContactGUIDIsNull Then
        Me.rowContacts("ContactGUID") = IIf(m__ContactGUIDIsNull, Convert.DBNull, m_ContactGUID)
      Else
        Me.rowContacts("ContactGUID") = m_ContactGUID
      End If
      If Me.m__ContactTypeIDIsNull Then
        Me.rowContacts("ContactTypeID") = IIf(m__ContactTypeIDIsNull, Convert.DBNull, m_ContactTypeID)
      Else
        Me.rowContacts("ContactTypeID") = m_ContactTypeID
      End If
      If Me.m__ContactDateIsNull Then
        Me.rowContacts("ContactDate") = IIf(m__ContactDateIsNull, Convert.DBNull, m_ContactDate)
      Else
        Me.rowContacts("ContactDate") = m_ContactDate
      End If
      If Me.m__ContactTimeIsNull Then
        Me.rowContacts("ContactTime") = IIf(m__ContactTimeIsNull, Convert.DBNull, m_ContactTime)
      Else
        Me.rowContacts("ContactTime") = m_ContactTime
      End If
      If Me.m__MessageDetailIsNull Then
        Me.rowContacts("MessageDetail") = IIf(m__MessageDetailIsNull, Convert.DBNull, m_MessageDetail)
      Else
        Me.rowContacts("MessageDetail") = m_MessageDetail
      End If
      If Me.m__LetterIDIsNull Then
        Me.rowContacts("LetterID") = IIf(m__LetterIDIsNull, Convert.DBNull, m_LetterID)
      Else
        Me.rowContacts("LetterID") = m_LetterID
      End If
      If Me.m__SMSMsgIDIsNull Then
        Me.rowContacts("SMSMsgID") = IIf(m__SMSMsgIDIsNull, Convert.DBNull, m_SMSMsgID)
      Else
        Me.rowContacts("SMSMsgID") = m_SMSMsgID
      End If
      If Me.m__SMSSessionIDIsNull Then
        Me.rowContacts("SMSSessionID") = IIf(m__SMSSessionIDIsNull, Convert.DBNull, m_SMSSessionID)
      Else
        Me.rowContacts("SMSSessionID") = m_SMSSessionID
      End If
      If Me.m__SMSResultIsNull Then
        Me.rowContacts("SMSResult") = IIf(m__SMSResultIsNull, Convert.DBNull, m_SMSResult)
      Else
        Me.rowContacts("SMSResult") = m_SMSResult
      End If
      If Me.m__FriendlyClientIDIsNull Then
        Me.rowContacts("FriendlyClientID") = IIf(m__FriendlyClientIDIsNull, Convert.DBNull, m_FriendlyClientID)
      Else
        Me.rowContacts("FriendlyClientID") = m_FriendlyClientID
      End If
      If Me.m__PreferredNameIsNull Then
        Me.rowContacts("PreferredName") = IIf(m__PreferredNameIsNull, Convert.DBNull, m_PreferredName)
      Else
        Me.rowContacts("PreferredName") = m_PreferredName
      End If
      AddRowContacts()
      countRows += 1
      Me.cmContactsSelect2.HasMoreRows = Me.ContactsSelect2.Read()
    End While 'Loop through all record

    Me.ContactsSelect2.Close()
    Me.Cleanup()

  End Sub 'ExecutePrivate

  Protected Sub Cleanup()
    Me.dsDefault.Dispose()
  End Sub


#End Region


#Region " Add and Get row "

  Private Sub AddRowContacts()
    Me.dpClientContactsSet.Contacts.AddContactsRow(Me.rowContacts)
    ' Rows are marked Unchanged, so a filled dataset reports no pending changes.
    Me.rowContacts.AcceptChanges()
  End Sub

#End Region

#Region "Filters and Order"
  ' 
  Public Property Filter() As String Implements IdpClientContactsDataAdapter.Filter
    Get
      Filter = Me.filterCondition
    End Get
    Set(ByVal Value As String)
      filterCondition = Value
      filterString = Deklarit.Data.QueryHelper.AddFilterString(filterCondition)
    End Set
  End Property '  filter

  ' Default Order

  Public Property Order() As ArrayList
    Get
      Order = Me.orderArray
    End Get
    Set(ByVal Value As ArrayList)
      Me.orderArray = Value
    End Set
  End Property
  ''' <summary>
  ''' Builds an ORDER BY clause, or an empty string for an empty list. With AscendingOrder False,
  ''' each direction is flipped. Example for the default order: True gives " ORDER BY
  ''' T1.[ContactDate] DESC,  T1.[ContactTime] DESC", and False gives the same columns without DESC.
  ''' </summary>
  Public Shared Function GetOrderString(ByVal ListOrder As ArrayList, ByVal AscendingOrder As Boolean) As String
    Dim orderItem As dpClientContactsDataAdapter.OrderAttribute
    Dim orderString As String = ""
    Dim sep As String = ""

    ' ListOrder must not be Nothing, so setting Order to Nothing makes every later fill throw
    ' here.
    If ListOrder.Count > 0 Then
      sep = " ORDER BY "
    End If

    ' Every list item must be a dpClientContactsDataAdapter.OrderAttribute. Any other type,
    ' including the reader's OrderAttribute, fails the cast.
    For Each orderItem In ListOrder
      If orderItem.OrderAttributeAscending = AscendingOrder Then orderString = orderString & sep & " " & orderItem.OrderAttributeString
      If orderItem.OrderAttributeAscending <> AscendingOrder Then orderString = orderString & sep & " " & orderItem.OrderAttributeString & " DESC"
      sep = ", "
    Next
    GetOrderString = orderString
  End Function


  ' Initialise default Order
  Private Sub Init_order_Contacts()
    Me.Order = New ArrayList
    ' The default order puts the newest contacts first, by date and then by time.
    Me.Order.Add(New dpClientContactsDataAdapter.OrderAttribute(dpClientContactsDataAdapter.Attribute.ContactDate, False))
    Me.Order.Add(New dpClientContactsDataAdapter.OrderAttribute(dpClientContactsDataAdapter.Attribute.ContactTime, False))
  End Sub

#End Region

#Region "Utility functions"
  ' Gets the physical name of an attribute.
  Shared Function GetAttributeName(ByVal attribute As Attribute) As String
    GetAttributeName = attributeNames(attribute)

  End Function

#Region " Members "


  ' Create the resource manager for the messages
  ' In this case it is the actual resource manager from Deklarit, because
  ' The custom messages are located in our assembly itself.
  ' Use this code for locating custom messages in an assembly.
  Private messageResourceManager As System.Resources.ResourceManager

  'Create the Tables resourceManager.
  Private resourceManagerTables As System.Resources.ResourceManager


  ' internal attribute value holders
  Private AV8ClientG As System.Guid

  Private scmdbuf As String
  Private m_WhereString As String
  ' Holder for virtual attribute 'RecordCount' (RecordCount)
  Private m_RecordCount As Integer

  ' Holder for attribute 'ClientGUID' (Contacts.ClientGUID)
  Private m__ClientGUIDIsNull As Boolean
  ' replacement for NULL
  Private m_ClientGUID As System.Guid
  ' Holder for attribute 'ContactGUID' (Contacts.ContactGUID)
  Private m__ContactGUIDIsNull As Boolean
  ' replacement for NULL
  Private m_ContactGUID As System.Guid
  ' Holder for attribute 'ContactTypeID' (Contacts.ContactTypeID)
  Private m__ContactTypeIDIsNull As Boolean
  ' replacement for NULL
  Private m_ContactTypeID As Integer
  ' Holder for attribute 'ContactDate' (Contacts.ContactDate)
  Private m__ContactDateIsNull As Boolean
  ' replacement for NULL
  Private m_ContactDate As DateTime
  ' Holder for attribute 'ContactTime' (Contacts.ContactTime)
  Private m__ContactTimeIsNull As Boolean
  ' replacement for NULL
  Private m_ContactTime As DateTime
  ' Holder for attribute 'MessageDetail' (Contacts.MessageDetail)
  Private m__MessageDetailIsNull As Boolean
  ' replacement for NULL
  Private m_MessageDetail As String
  ' Holder for attribute 'LetterID' (Contacts.LetterID)
  Private m__LetterIDIsNull As Boolean
  ' replacement for NULL
  Private m_LetterID As Integer
  ' Holder for attribute 'SMSMsgID' (Contacts.SMSMsgID)
  Private m__SMSMsgIDIsNull As Boolean
  ' replacement for NULL
  Private m_SMSMsgID As String
  ' Holder for attribute 'SMSSessionID' (Contacts.SMSSessionID)
  Private m__SMSSessionIDIsNull As Boolean
  ' replacement for NULL
  Private m_SMSSessionID As String
  ' Holder for attribute 'SMSResult' (Contacts.SMSResult)
  Private m__SMSResultIsNull As Boolean
  ' replacement for NULL
  Private m_SMSResult As Integer
  ' Holder for attribute 'FriendlyClientID' (Client.FriendlyClientID)
  Private m__FriendlyClientIDIsNull As Boolean
  ' replacement for NULL
  Private m_FriendlyClientID As String
  ' Holder for attribute 'PreferredName' (Client.PreferredName)
  Private m__PreferredNameIsNull As Boolean
  ' replacement for NULL
  Private m_PreferredName As String

#End Region

  'Create a new DataStore object
  Private dsDefault As New DataStore(New SqlServer2005Handler(), "System.Data.SqlClient", Configuration.ConnectionString, DeklaritTransaction.TransactionSlotName)

  'Variables used to hold a database connection.
  Private connDefault As Deklarit.Data.ReadWriteConnection


  Private cmContactsSelect1 As Deklarit.Data.ReadWriteCommand
  Private ContactsSelect1 As IDataReader
  Private cmContactsSelect2 As Deklarit.Data.ReadWriteCommand
  Private ContactsSelect2 As IDataReader

#End Region

  ''' <summary>
  ''' Resets every holder before a fill, so values from an earlier call never leak into the next
  ''' one.
  ''' </summary>
  Private Sub Initialize()
    Me.messageResourceManager = Deklarit.Utils.ResourceManager.Instance
    Me.resourceManagerTables = New System.Resources.ResourceManager( _
      "Tables", System.Reflection.Assembly.GetExecutingAssembly())

    ' internal attribute value holders
    Me.AV8ClientG = System.Guid.Empty

    Me.scmdbuf = ""
    Me.m_WhereString = ""
    ' Set RecordCount value to initial to support multiple calls to fetching commands
    Me.m_RecordCount = 0

    Me.m__ClientGUIDIsNull = False
    Me.m_ClientGUID = System.Guid.Empty
    Me.m__ContactGUIDIsNull = False
    Me.m_ContactGUID = System.Guid.Empty
    Me.m__ContactTypeIDIsNull = False
    Me.m_ContactTypeID = 0
    Me.m__ContactDateIsNull = False
    Me.m_ContactDate = System.DateTime.MinValue
    Me.m__ContactTimeIsNull = False
    Me.m_ContactTime = System.DateTime.MinValue
    Me.m__MessageDetailIsNull = False
    Me.m_MessageDetail = ""
    Me.m__LetterIDIsNull = False
    Me.m_LetterID = 0
    Me.m__SMSMsgIDIsNull = False
    Me.m_SMSMsgID = ""
    Me.m__SMSSessionIDIsNull = False
    Me.m_SMSSessionID = ""
    Me.m__SMSResultIsNull = False
    Me.m_SMSResult = 0
    Me.m__FriendlyClientIDIsNull = False
    Me.m_FriendlyClientID = ""
    Me.m__PreferredNameIsNull = False
    Me.m_PreferredName = ""

    'Make sure that if the transaction is not set, the thread's transaction is used
    If Me.Transaction Is Nothing Then

      ' Picks up the transaction stored in the thread's named slot. Once set, it stays on this
      ' adapter for later fills, even if the slot changes.
      Me.Transaction = CType(System.Threading.Thread.GetData( _
        System.Threading.Thread.GetNamedDataSlot( _
        DeklaritTransaction.TransactionSlotName)), System.Data.IDbTransaction)
    End If
  End Sub

End Class 'dpClientContactsDataAdapter


End Namespace
