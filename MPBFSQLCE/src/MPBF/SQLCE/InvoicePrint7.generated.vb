' Reads Client rows for one GUID parameter into the Client table of an InvoicePrint7DataSet,
' acting as a read-only IDataAdapter. Each typed Fill or FillPage resets per-call state in
' Initialize, binds a connection to the current transaction, stores the GUID in the shared
' parameter array and AV8GLThird, rebuilds the ORDER BY text from Order, and hands off to
' executePrivate, which builds the SELECT, skips rows and adds rows through AddRowClient. The
' untyped and parameterless overloads route back into the typed ones and reuse the GUID last
' stored by SetFillParameters. GetRecordCount runs a COUNT(*) over the same WHERE clause.
Option Strict Off
Option Explicit On

Imports System.Data.SqlServerCe
Imports Deklarit
Imports Deklarit.Data
Imports Deklarit.Data.QueryHelper
Imports Deklarit.Data.Command
Imports Deklarit.Data.ReadWriteCommand

Namespace MPBF.SQLCE

  Public Class InvoicePrint7DataAdapter
    Implements IDataAdapter
    Implements IInvoicePrint7DataAdapter

#Region " Variables "
    ''' <summary>
    ''' Target set for the current fill. executePrivate and AddRowClient write into its Client
    ''' table, and the untyped overloads point it at a temporary typed set before merging.
    ''' </summary>
    Private InvoicePrint7Set As InvoicePrint7DataSet
    ''' <summary>
    ''' Transaction passed to GetReadWriteConnection. When it is Nothing at fill time, Initialize
    ''' takes it from the named thread data slot.
    ''' </summary>
    Private daCurrentTransaction As IDbTransaction
    Private filterCondition As String
    ''' <summary>
    ''' filterString holds the fragment built from Filter and is pasted between WHERE and the fixed
    ''' condition. While Filter is unset it is Nothing, which VB string concatenation treats as an
    ''' empty string.
    ''' </summary>
    Private filterString, filterStringCond As String
    ''' <summary>
    ''' ORDER BY text built by GetOrderString. The constructor fills it and each Fill or FillPage
    ''' rebuilds it, so a changed Order applies from the next fill.
    ''' </summary>
    Private orderString, reverseOrderString As String
    Private orderArray As ArrayList
    'from filldataparameters
    Private fillDataParameters As SqlCeParameter()
    'from client declarations
    Private rowClient As InvoicePrint7DataSet.ClientRow
    Private m_RecordCount, m_ClientEntryTypeID As Integer
    Private scmdbuf, m_WhereString As String
    Private m__ClientGUIDIsNull, m__FirstNameIsNull, m__LastNameIsNull, m__FriendlyClientIDIsNull, m__ClientEntryTypeIDIsNull As Boolean
    Private m_FirstName, m_LastName, m_FriendlyClientID As String
    ''' <summary>
    ''' GUID bound to the row query in executePrivate. Initialize resets it to Guid.Empty before
    ''' each fill sets it from the argument.
    ''' </summary>
    Private AV8GLThird As System.Guid
    Private m_ClientGUID As System.Guid
    ''' <summary>
    ''' One DataStore per adapter, created with the instance and used for connections and typed
    ''' column reads. Cleanup disposes it at the end of each fill and count.
    ''' </summary>
    Private dsDefault As New Deklarit.Data.DataStore(New Deklarit.Data.SqlCeHandler(), Configuration.ConnectionString(), DeklaritTransaction.TransactionSlotName)
    Private resourceManager As System.Resources.ResourceManager
    Private resourceManagerTables As System.Resources.ResourceManager
    Private connDefault As Deklarit.Data.ReadWriteConnection
    'from select command client
    Private cmClientSelect1 As Deklarit.Data.ReadWriteCommand
    Private ClientSelect1 As IDataReader
    Private cmClientSelect2 As Deklarit.Data.ReadWriteCommand
    Private ClientSelect2 As IDataReader
#End Region

#Region " Init "

    ''' <summary>
    ''' Starts with ordering by ClientGUID ascending and precomputes both order strings from it.
    ''' </summary>
    Public Sub New()
      Init_order_Client()
      orderString = InvoicePrint7DataAdapter.GetOrderString(Me.Order, True)
      reverseOrderString = InvoicePrint7DataAdapter.GetOrderString(Me.Order, False)
    End Sub

#End Region

#Region " DataAdapter properties & methods "

    Public Property Transaction() As IDbTransaction
      Get
        Return daCurrentTransaction
      End Get
      Set(ByVal Value As IDbTransaction)
        daCurrentTransaction = Value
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
''' Joins the Order entries into one ORDER BY clause. An entry keeps its own direction when its
''' OrderAttributeAscending equals AscendingOrder and gets DESC otherwise, so False yields the
''' reverse ordering. Example: entries ClientGUID ascending and LastName descending give " ORDER BY
''' [ClientGUID],  [LastName] DESC" with True, and " ORDER BY  [ClientGUID] DESC,  [LastName]" with
''' False. An empty list gives "", so no ORDER BY is emitted.
''' </summary>
Public Shared Function GetOrderString(ByVal ListOrder As ArrayList, ByVal AscendingOrder As Boolean) As String

  Dim Attrib As InvoicePrint7DataAdapter.OrderAttribute
  Dim OrderByString, OrderCommaString As String
  OrderByString = ""
  OrderCommaString = ""
  If ListOrder.Count > 0 Then
    OrderCommaString = " ORDER BY "
  End If

  For Each Attrib In ListOrder
    If Attrib.OrderAttributeAscending = AscendingOrder Then
      OrderByString = OrderByString & OrderCommaString & " " & Attrib.OrderAttributeString
    Else
      OrderByString = OrderByString & OrderCommaString & " " & Attrib.OrderAttributeString & " DESC"
    End If
    ' After the first entry the separator switches from " ORDER BY " to a comma.
    OrderCommaString = ", "
  Next

  GetOrderString = OrderByString
End Function

    ''' <summary>
    ''' The getter always reports Passthrough and the setter discards its value, so assigning a
    ''' mapping action has no effect.
    ''' </summary>
    Public Property MissingMappingAction() As MissingMappingAction Implements IDataAdapter.MissingMappingAction
      Get
        Return System.Data.MissingMappingAction.Passthrough
      End Get
      Set(ByVal Value As MissingMappingAction)
      End Set
    End Property

    ''' <summary>
    ''' Fixed at Ignore in the same way; setting it changes nothing.
    ''' </summary>
    Public Property MissingSchemaAction() As MissingSchemaAction Implements IDataAdapter.MissingSchemaAction
      Get
        Return System.Data.MissingSchemaAction.Ignore
      End Get
      Set(ByVal Value As MissingSchemaAction)
      End Set
    End Property

    ''' <summary>
    ''' A new, empty collection is returned on every access, so mappings added to it are not kept.
    ''' </summary>
    Public ReadOnly Property TableMappings() As ITableMappingCollection Implements IDataAdapter.TableMappings
      Get
        Return New System.Data.Common.DataTableMappingCollection
      End Get
    End Property

    ''' <summary>
    ''' Returns the tables already in dataSet, in order, without reading schema from the database.
    ''' schemaType is not used.
    ''' </summary>
    Public Overridable Function FillSchema(ByVal dataSet As DataSet, ByVal schemaType As SchemaType) As DataTable() Implements IDataAdapter.FillSchema
      Dim dataTable As DataTable()
      ReDim dataTable(dataSet.Tables.Count - 1)
      dataSet.Tables.CopyTo(dataTable, 0)
      Return dataTable
    End Function

    ''' <summary>
    ''' Rows are only read here, so any Update call throws.
    ''' </summary>
    Public Overridable Function Update(ByVal dataSet As DataSet) As Integer Implements IDataAdapter.Update
      Throw (New InvalidOperationException)
    End Function

#End Region ' Data Adapter properties and functions

#Region " Fill "

    ''' <summary>
    ''' Lazily builds a single-entry array holding the GUID parameter and returns that same array
    ''' afterwards. The value SetFillParameters writes here is what the parameterless Fill overloads
    ''' read back.
    ''' </summary>
    Public Overridable Function GetFillParameters() As IDataParameter() Implements IDataAdapter.GetFillParameters

      If (fillDataParameters Is Nothing) Then
        Dim param1 As New SqlCeParameter("GLThirdPartyBillableGUID", SqlDbType.UniqueIdentifier)
        fillDataParameters = New SqlCeParameter() {param1}

      End If
      Return fillDataParameters
    End Function

    ''' <summary>
    ''' Makes sure the array exists before writing the GUID into its only slot.
    ''' </summary>
    Private Sub SetFillParameters(ByVal gLThirdPartyBillableGUID As System.Guid)
      If (fillDataParameters Is Nothing) Then
        GetFillParameters()

      End If
      fillDataParameters(0).Value = gLThirdPartyBillableGUID
    End Sub

    ''' <summary>
    ''' Runs the query without paging: startRow 0 skips nothing, and maxRows -1 never meets the
    ''' count limit in executePrivate. The return value is 0 whatever is added.
    ''' </summary>
    Public Overridable Function Fill(ByVal dataSet As InvoicePrint7DataSet, ByVal gLThirdPartyBillableGUID As System.Guid) As Integer Implements IInvoicePrint7DataAdapter.Fill
      ' Initialize must run before the connection request, because it may load the transaction
      ' from the thread slot that GetReadWriteConnection then receives.
      Initialize()
      Try
        connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

        InvoicePrint7Set = dataSet

        '
        ' Set Parameters to Insert into Database Commands
        '


        SetFillParameters(gLThirdPartyBillableGUID)

        AV8GLThird = gLThirdPartyBillableGUID

        orderString = InvoicePrint7DataAdapter.GetOrderString(Me.Order, True)
        reverseOrderString = InvoicePrint7DataAdapter.GetOrderString(Me.Order, False)


        executePrivate(0, -1)

      Finally

        ' Runs even when the query throws, so the DataStore is disposed on every path.
        Cleanup()

      End Try

      Return 0
    End Function

    ''' <summary>
    ''' Same steps as Fill, but executePrivate first skips startRow rows and stops counting at
    ''' maxRows.
    ''' </summary>
    Public Overridable Function FillPage(ByVal dataSet As InvoicePrint7DataSet, ByVal gLThirdPartyBillableGUID As System.Guid, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IInvoicePrint7DataAdapter.FillPage
      Initialize()
      Try
        connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

        InvoicePrint7Set = dataSet

        '
        ' Set Parameters to Insert into Database Commands
        '
        SetFillParameters(gLThirdPartyBillableGUID)

        AV8GLThird = gLThirdPartyBillableGUID

        orderString = InvoicePrint7DataAdapter.GetOrderString(Me.Order, True)
        reverseOrderString = InvoicePrint7DataAdapter.GetOrderString(Me.Order, False)


        executePrivate(startRow, maxRows)

      Finally

        Cleanup()

      End Try

      Return 0
    End Function

    ''' <summary>
    ''' Counts matching clients without filling a dataset. Filter is applied to the count.
    ''' </summary>
    Public Overridable Function GetRecordCount(ByVal gLThirdPartyBillableGUID As System.Guid) As Integer Implements IInvoicePrint7DataAdapter.GetRecordCount

      Dim count As Integer

      Try
        ' Stores the GUID for later parameterless fills. The count itself binds the argument
        ' passed to GetInternalRecordCount.
        SetFillParameters(gLThirdPartyBillableGUID)

        count = GetInternalRecordCount(gLThirdPartyBillableGUID)

      Finally
        Cleanup()

      End Try

      Return count
    End Function

    ''' <summary>
    ''' Counts rows matching the same filter fragment and fixed conditions as executePrivate. It
    ''' adds no ORDER BY, since ordering does not change a count.
    ''' </summary>
    Private Function GetInternalRecordCount(ByVal gLThirdPartyBillableGUID As System.Guid) As Integer

      connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
      ' Same filterString and fixed condition as the row query in executePrivate.
      Dim whereString As String = " WHERE " & filterString & "  ([ClientGUID] = ?) AND ([ClientEntryTypeID] = 4)"
      scmdbuf = "SELECT COUNT(*) FROM [Client]" & whereString & "  "

      cmClientSelect1 = connDefault.GetNewCommand(scmdbuf, False)
      ' The parameter is added only when the command carries none, so a command that already has
      ' it is not given a second one.
      If cmClientSelect1.IDbCommand.Parameters.Count = 0 Then
        cmClientSelect1.IDbCommand.Parameters.Add(New SqlCeParameter("GLThirdPartyBillableGUID", SqlDbType.UniqueIdentifier))
      End If

      cmClientSelect1.SetParameter(0, gLThirdPartyBillableGUID)
      ' ORs the Discard_Duplicate_or_NotFound flag into the error mask, keeping any bits already
      ' set.
      cmClientSelect1.ErrorMask = cmClientSelect1.ErrorMask Or Deklarit.Data.ErrorMask.Discard_Duplicate_or_NotFound

      ClientSelect1 = cmClientSelect1.FetchData

      ' A NULL in the single result column counts as 0. Otherwise the COUNT(*) value is returned
      ' and also kept in m_RecordCount.
      If ClientSelect1.IsDBNull(0) Then

        m_RecordCount = 0

      Else

        m_RecordCount = ClientSelect1.GetInt32(0)

      End If

      ClientSelect1.Close()

      Return m_RecordCount

    End Function

    ''' <summary>
    ''' A dataSet that is already an InvoicePrint7DataSet is filled in place and its result
    ''' returned. In both branches the GUID comes from the stored fill parameters.
    ''' </summary>
    Public Overridable Function Fill(ByVal dataSet As DataSet) As Integer Implements IDataAdapter.Fill, IInvoicePrint7DataAdapter.Fill

      ' A DataSet that is not an InvoicePrint7DataSet is filled through a new typed set and
      ' merged.
      Me.InvoicePrint7Set = TryCast(dataSet, InvoicePrint7DataSet)

      If (Not Me.InvoicePrint7Set Is Nothing) Then
        Return Fill(Me.InvoicePrint7Set)

      Else
        Me.InvoicePrint7Set = New InvoicePrint7DataSet
        Fill(Me.InvoicePrint7Set)
        dataSet.Merge(Me.InvoicePrint7Set)
        Return 0

      End If
    End Function

    ''' <summary>
    ''' Same dispatch as the untyped Fill, with startRow and maxRows passed through.
    ''' </summary>
    Public Overridable Function FillPage(ByVal dataSet As DataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IInvoicePrint7DataAdapter.FillPage
      Me.InvoicePrint7Set = TryCast(dataSet, InvoicePrint7DataSet)

      If (Not Me.InvoicePrint7Set Is Nothing) Then
        Return FillPage(Me.InvoicePrint7Set, startRow, maxRows)

      Else
        Me.InvoicePrint7Set = New InvoicePrint7DataSet
        FillPage(Me.InvoicePrint7Set, startRow, maxRows)
        dataSet.Merge(Me.InvoicePrint7Set)
        Return 0

      End If
    End Function

    ''' <summary>
    ''' Needs fillDataParameters to exist from an earlier GetFillParameters, SetFillParameters or
    ''' GUID overload, or it throws ArgumentException. The stored value is turned back into a Guid
    ''' through its string form.
    ''' </summary>
    Public Overridable Function Fill(ByVal dataSet As InvoicePrint7DataSet) As Integer Implements IInvoicePrint7DataAdapter.Fill

      If (Not fillDataParameters Is Nothing) Then
        Fill(dataSet, New System.Guid(fillDataParameters(0).Value.ToString))

      Else
        Throw (New ArgumentException)

      End If

      Return 0
    End Function

    ''' <summary>
    ''' Paged counterpart of the parameterless Fill, with the same requirement on stored parameters.
    ''' </summary>
    Public Overridable Function FillPage(ByVal dataSet As InvoicePrint7DataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IInvoicePrint7DataAdapter.FillPage

      If (Not fillDataParameters Is Nothing) Then
        FillPage(dataSet, New System.Guid(fillDataParameters(0).Value.ToString), startRow, maxRows)

      Else
        Throw (New ArgumentException)

      End If

      Return 0
    End Function


    ''' <summary>
    ''' Relies on connDefault, InvoicePrint7Set and AV8GLThird having been set by the calling fill.
    ''' Builds the row SELECT, binds AV8GLThird to its single placeholder, and copies fetched values
    ''' into new Client rows.
    ''' </summary>
    Public Sub executePrivate(ByVal startRow As Integer, ByVal maxRows As Integer)

      Dim counter As Integer
      ' With Filter unset and the default order, the text reads SELECT ... FROM [Client] WHERE
      ' ([ClientGUID] = ?) AND ([ClientEntryTypeID] = 4) ORDER BY [ClientGUID]. A set Filter
      ' fragment sits right after WHERE and must supply its own connector to the fixed condition.
      m_WhereString = " WHERE " & filterString & "  ([ClientGUID] = ?) AND ([ClientEntryTypeID] = 4)"
      scmdbuf = "SELECT [ClientGUID], [FirstName], [LastName], [FriendlyClientID], [ClientEntryTypeID] FROM [Client]" & m_WhereString & " " & orderString & "  "

      cmClientSelect2 = connDefault.GetNewCommand(scmdbuf, False)
      If cmClientSelect2.IDbCommand.Parameters.Count = 0 Then
        cmClientSelect2.IDbCommand.Parameters.Add(New SqlCeParameter("GLThirdPartyBillableGUID", SqlDbType.UniqueIdentifier))
      End If

      cmClientSelect2.SetParameter(0, AV8GLThird)
      cmClientSelect2.ErrorMask = cmClientSelect2.ErrorMask Or Deklarit.Data.ErrorMask.Discard_Duplicate_or_NotFound


      ClientSelect2 = cmClientSelect2.FetchData


      'Skip the startRow first records
      While (cmClientSelect2.HasMoreRows AndAlso startRow > 0)
        ' Each pass calls Read and lowers startRow, so startRow 2 makes two Read calls before any
        ' row is copied. If the rows run out first, HasMoreRows turns False and nothing is copied.
        startRow -= 1
        cmClientSelect2.HasMoreRows = ClientSelect2.Read()
      End While


      counter = 0
      ' The limit test uses <>, so maxRows -1 from Fill never stops the loop by count, while 0
      ' stops it before the first row.
      While (cmClientSelect2.HasMoreRows AndAlso counter <> maxRows)
        ' These reads set the IsNull flags, which decide below whether each column is stored as
        ' DBNull.
        m_ClientGUID = dsDefault.Db.GetGuidNE(ClientSelect2, 0, m__ClientGUIDIsNull)
        ' Trailing spaces are trimmed from both names but not from FriendlyClientID.
        m_FirstName = dsDefault.Db.GetString(ClientSelect2, 1, m__FirstNameIsNull).TrimEnd(" ")
        m_LastName = dsDefault.Db.GetString(ClientSelect2, 2, m__LastNameIsNull).TrimEnd(" ")
        m_FriendlyClientID = dsDefault.Db.GetString(ClientSelect2, 3, m__FriendlyClientIDIsNull)
        m_ClientEntryTypeID = dsDefault.Db.GetInt32(ClientSelect2, 4, m__ClientEntryTypeIDIsNull)
        rowClient = InvoicePrint7Set.Client.NewClientRow()
        ' A column read as NULL is stored as DBNull rather than the value held in the field.
        rowClient("ClientGUID") = IIf(m__ClientGUIDIsNull, Convert.DBNull, m_ClientGUID)
        rowClient("FirstName") = IIf(m__FirstNameIsNull, Convert.DBNull, m_FirstName)
        rowClient("LastName") = IIf(m__LastNameIsNull, Convert.DBNull, m_LastName)
        rowClient("FriendlyClientID") = IIf(m__FriendlyClientIDIsNull, Convert.DBNull, m_FriendlyClientID)
        AddRowClient()
        counter += 1

        Exit While
      End While

      ClientSelect2.Close()

      Cleanup()
    End Sub

#End Region

    ''' <summary>
    ''' Disposes the shared DataStore. It is called from executePrivate and from the Finally block
    ''' of each fill and count.
    ''' </summary>
    Protected Sub Cleanup()
      dsDefault.Dispose()
    End Sub

    Private Sub AddRowClient()
      'AddRowClient processes and stores the Client record that is to be written to the dataset.
      'The current record is added to the dataset.

      InvoicePrint7Set.Client.AddClientRow(rowClient)

      ' AcceptChanges leaves the row Unchanged, so the filled set shows no pending insert for it.
      rowClient.AcceptChanges()

    End Sub

#Region " Defined Filter Functions "

    ''' <summary>
    ''' Stores the raw condition and precomputes the fragment that later queries paste right after
    ''' WHERE. The change applies from the next Fill, FillPage or GetRecordCount.
    ''' </summary>
    Public Property Filter() As String Implements IInvoicePrint7DataAdapter.Filter
      Get
        Return filterCondition
      End Get
      Set(ByVal Value As String)
        filterCondition = Value
        filterString = AddFilterString(filterCondition)
      End Set
    End Property

#End Region

#Region " Defined Order Functions "

    ''' <summary>
    ''' Order defaults to one ascending ClientGUID entry.
    ''' </summary>
    Private Sub Init_order_Client()
      Order = New ArrayList
      Order.Add(New InvoicePrint7DataAdapter.OrderAttribute(InvoicePrint7DataAdapter.Attribute.ClientGUID, True))
    End Sub

    ''' <summary>
    ''' Values index attributeNames, so each member needs its bracketed column name at the same
    ''' position, or the lookups fail with an index error.
    ''' </summary>
    Public Enum Attribute
      ClientGUID = 0
      FirstName = 1
      LastName = 2
      FriendlyClientID = 3
    End Enum

    Shared attributeNames() As String = {"[ClientGUID]", "[FirstName]", "[LastName]", "[FriendlyClientID]"}

    Public Shared Function GetAttributeName(ByVal attribute As InvoicePrint7DataAdapter.Attribute) As String
      Return InvoicePrint7DataAdapter.attributeNames(attribute)
    End Function


    ''' <summary>
    ''' Holds one ORDER BY entry: the chosen column, its direction, and the bracketed column name
    ''' resolved once at construction.
    ''' </summary>
    Public Class OrderAttribute
      Public OrderAttributeName As InvoicePrint7DataAdapter.Attribute
      Public OrderAttributeAscending As Boolean
      Public OrderAttributeString As String

      Public Sub New(ByVal orderAttributeName As InvoicePrint7DataAdapter.Attribute, ByVal orderAttributeAscending As Boolean)
        Me.OrderAttributeName = orderAttributeName
        Me.OrderAttributeAscending = orderAttributeAscending
        Me.OrderAttributeString = InvoicePrint7DataAdapter.attributeNames(Me.OrderAttributeName)
      End Sub

      ''' <summary>
      ''' The single-argument form defaults to ascending.
      ''' </summary>
      Public Sub New(ByVal orderAttributeName As InvoicePrint7DataAdapter.Attribute)
        Me.OrderAttributeName = orderAttributeName
        Me.OrderAttributeAscending = True
        Me.OrderAttributeString = InvoicePrint7DataAdapter.attributeNames(Me.OrderAttributeName)
      End Sub
    End Class

#End Region

#Region " Initialize "

    ''' <summary>
    ''' Resets per-fill values so nothing from a previous fill carries into the next. It loads the
    ''' transaction from the thread slot only when none is set, so an explicitly assigned
    ''' Transaction takes precedence.
    ''' </summary>
    Private Sub Initialize()

      resourceManager = Deklarit.Utils.ResourceManager.Instance

      resourceManagerTables = New System.Resources.ResourceManager("Tables", System.Reflection.Assembly.GetExecutingAssembly())
      AV8GLThird = System.Guid.Empty
      'Client
      scmdbuf = ""
      m_WhereString = ""
      m_RecordCount = 0
      m__ClientGUIDIsNull = False
      m_ClientGUID = System.Guid.Empty
      m__FirstNameIsNull = False
      m_FirstName = ""
      m__LastNameIsNull = False
      m_LastName = ""
      m__FriendlyClientIDIsNull = False
      m_FriendlyClientID = ""
      m__ClientEntryTypeIDIsNull = False
      m_ClientEntryTypeID = 0

      ' Pick transaction in current execution context
      If (Me.Transaction Is Nothing) Then
        ' An empty slot yields Nothing, which leaves Transaction unset.
        Me.Transaction = CType(System.Threading.Thread.GetData(System.Threading.Thread.GetNamedDataSlot(DeklaritTransaction.TransactionSlotName)), IDbTransaction)
      End If
    End Sub


#End Region
  End Class
End Namespace
