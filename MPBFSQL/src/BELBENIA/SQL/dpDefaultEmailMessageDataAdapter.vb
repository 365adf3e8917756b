' Loads default email templates into a TemplatesDataSet and counts them, supporting whole-table
' and paged loads; these are Templates rows with ContactTypeID 2 and DefaultTemplate set. The
' IDataAdapter members wrap the typed Fill and FillPage. Those run Initialize, open a connection
' inside the current transaction, rebuild the ORDER BY text from Order and hand off to
' executePrivate. executePrivate composes the SELECT and reads each row's six columns into
' temporary fields with null flags. It then copies them into a new Templates row and adds it as
' unchanged. Filter and Order shape every query, and each fill and count ends by disposing the
' DataStore created in the constructor.
Imports Microsoft.VisualBasic
Imports System
Imports System.Data
Imports Deklarit.Data
Imports System.Resources
Namespace MPBF.SQL
Public Class dpDefaultEmailMessageDataAdapter
  Implements System.Data.IDataAdapter
  Implements IdpDefaultEmailMessageDataAdapter

  ''' <summary>
  ''' Target of the current fill; executePrivate adds its rows to this dataset's Templates table.
  ''' </summary>
  Private dpDefaultEmailMessageSet As TemplatesDataSet
  Private daCurrentTransaction As System.Data.IDbTransaction

  Private filterCondition As String
  Private filterString As String
  Private filterStringCond As String

  Private orderString As String
  Private reverseOrderString As String
  Private orderArray As ArrayList
  Private fillDataParameters() As System.Data.Common.DbParameter
  Private rowTemplates As TemplatesDataSet.TemplatesRow
  Private m_RecordCount As Integer
  Private m_TemplateID As Integer
  Private m_ContactTypeID As Integer
  Private scmdbuf As String
  Private m_WhereString As String
  Private sWhereSep As String
  ''' <summary>
  ''' Null flags written by the Db getters in executePrivate; when one is set, the matching column
  ''' receives DBNull instead of the temporary value.
  ''' </summary>
  Private m__TemplateIDIsNull As Boolean
  Private m__TemplateNameIsNull As Boolean
  Private m__MessageSubjectLineIsNull As Boolean
  Private m__ContactTypeIDIsNull As Boolean
  Private m__TemplateTextIsNull As Boolean
  Private m__DefaultTemplateIsNull As Boolean

#Region "Temporary Variables"
  ''' <summary>
  ''' Hold the current record's values between reading the reader and filling the DataRow;
  ''' Initialize resets them before every fill.
  ''' </summary>
  Dim m_DefaultTemplate As Boolean
  Dim m_TemplateText As String
  Dim m_TemplateName As String
  Dim m_MessageSubjectLine As String
#End Region

  Dim dsDefault As Deklarit.Data.DataStore
  Dim resourceManager As System.Resources.ResourceManager
  Dim resourceManagerTables As System.Resources.ResourceManager
  Dim connDefault As Deklarit.Data.ReadWriteConnection
  Dim cmTemplatesSelect1 As Deklarit.Data.ReadWriteCommand
  Dim TemplatesSelect1 As System.Data.IDataReader
  Dim cmTemplatesSelect2 As Deklarit.Data.ReadWriteCommand
  Dim TemplatesSelect2 As System.Data.IDataReader

#Region "Order Enumeration"
  Public Enum Attribute
    TemplateID = 0
    TemplateName = 1
    MessageSubjectLine = 2
    ContactTypeID = 3
    TemplateText = 4
    DefaultTemplate = 5
  End Enum
#End Region


#Region "Order Class"
  ''' <summary>
  ''' Sort key whose SQL column text is looked up from attributeNames by enum value, so
  ''' Attribute.ContactTypeID (3) gives TM1.[ContactTypeID]. The enum and the array must stay
  ''' aligned.
  ''' </summary>
  Public Class OrderAttribute
    Public OrderAttributeName As Attribute
    Public OrderAttributeAscending As Boolean
    Public OrderAttributeString As String

    Public Sub New(ByVal orderAttributeName As Attribute, _
                   ByVal orderAttributeAscending As Boolean)
      Me.OrderAttributeName = orderAttributeName
      Me.OrderAttributeAscending = orderAttributeAscending
      Me.OrderAttributeString = attributeNames(OrderAttributeName)
    End Sub

    Public Sub New(ByVal orderAttributeName As Attribute)
      Me.OrderAttributeName = orderAttributeName
      Me.OrderAttributeAscending = True
      Me.OrderAttributeString = attributeNames(OrderAttributeName)
    End Sub
  End Class
#End Region


  '**************************************************************
  Public Sub New()

    ' The DataStore is created once per adapter instance, while Cleanup disposes it at the end of
    ' each fill or count.
    MyBase.New()
    dsDefault = New Deklarit.Data.DataStore(New Deklarit.Data.SqlServer2005Handler, _
                                       "System.Data.SqlClient", _
                                       SQL.Configuration.ConnectionString, DeklaritTransaction.TransactionSlotName)

    ' Fill and FillPage recompute these strings, so later changes to Order still take effect.
    Init_order_Templates()
    orderString = GetOrderString(Order, True)
    reverseOrderString = GetOrderString(Order, False)

  End Sub


#Region "Transaction Property"
  ''' <summary>
  ''' When left Nothing, Initialize fills it from the thread's named transaction slot, so fills join
  ''' a transaction stored there by other code on the same thread.
  ''' </summary>
  Public Property Transaction() As System.Data.IDbTransaction
    Get
      Return (daCurrentTransaction)
    End Get
    Set(ByVal Value As System.Data.IDbTransaction)
      daCurrentTransaction = Value
    End Set
  End Property
#End Region

#Region "Order Property"
  Public Property Order() As ArrayList
    Get
      Return (orderArray)
    End Get
    Set(ByVal Value As ArrayList)
      orderArray = Value
    End Set
  End Property
#End Region

#Region "GetOrderString Function"
  Public Overloads Shared Function GetOrderString(ByVal ListOrder As ArrayList, _
      ByVal AscendingOrder As Boolean) As String

    Dim theString As String = ""
    Dim nextSep As String = ""
    If ListOrder.Count > 0 Then
      nextSep = " ORDER BY "
    End If

    Dim theAttribute As OrderAttribute
    For Each theAttribute In ListOrder

      If theAttribute.OrderAttributeAscending = AscendingOrder Then
        theString = theString & nextSep & " " & theAttribute.OrderAttributeString
      Else
        theString = theString & nextSep & " " & theAttribute.OrderAttributeString & " DESC"
      End If

      nextSep = ", "
    Next

    Return (theString)
  End Function
#End Region

#Region "Implements System.Data.IDataAdapter"

#Region "Missing Mapping Action"
  ''' <summary>
  ''' The getter reports Passthrough whatever was assigned.
  ''' </summary>
  Public Property MissingMappingAction() As MissingMappingAction Implements System.Data.IDataAdapter.MissingMappingAction
    Get
      Return (System.Data.MissingMappingAction.Passthrough)
    End Get
    Set(ByVal Value As System.Data.MissingMappingAction)
      ' NOP
    End Set
  End Property
#End Region

#Region "Missing Schema Action"
  ''' <summary>
  ''' The getter reports Ignore whatever was assigned.
  ''' </summary>
  Public Property MissingSchemaAction() As MissingSchemaAction Implements System.Data.IDataAdapter.MissingSchemaAction
    Get
      Return (System.Data.MissingSchemaAction.Ignore)
    End Get
    Set(ByVal Value As System.Data.MissingSchemaAction)
      ' NOP
    End Set
  End Property
#End Region

#Region "Table Mappings"
  ''' <summary>
  ''' Returns a new empty collection on every call, so mappings added through it are not kept and
  ''' have no effect on Fill.
  ''' </summary>
  Public ReadOnly Property TableMappings() As System.Data.ITableMappingCollection Implements System.Data.IDataAdapter.TableMappings
    Get
      Dim theTableMappings As New System.Data.Common.DataTableMappingCollection()
      Return (theTableMappings)
    End Get
  End Property
#End Region

#Region "Fill Schema"
  ''' <summary>
  ''' Returns a copy of the dataset's current table list without reading any schema from the
  ''' database; schemaType is not consulted.
  ''' </summary>
  Public Overridable Function FillSchema(ByVal dataSet As DataSet, ByVal schemaType As SchemaType) As DataTable() Implements IDataAdapter.FillSchema
    Dim t(dataSet.Tables.Count - 1) As DataTable
    dataSet.Tables.CopyTo(t, 0)
    Return (t)
  End Function
#End Region

#Region "Update"
  ''' <summary>
  ''' The adapter only reads; every Update call throws.
  ''' </summary>
  Public Overridable Function Update(ByVal dataSet As DataSet) As Integer Implements IDataAdapter.Update
    Throw New System.InvalidOperationException
  End Function
#End Region

#Region "GetFillParameters Function"
  ''' <summary>
  ''' ReDim to -1 creates a zero-length array on first call, so callers get an empty, non-null
  ''' parameter list.
  ''' </summary>
  Public Overridable Function GetFillParameters() As System.Data.IDataParameter() Implements System.Data.IDataAdapter.GetFillParameters
    If (fillDataParameters Is Nothing) Then
      Dim theFactory As System.Data.Common.DbProviderFactory = System.Data.Common.DbProviderFactories.GetFactory("System.Data.SqlClient")
      ReDim fillDataParameters(-1)
    End If
    Return (fillDataParameters)
  End Function
#End Region

#Region "Fill of the dataset"
  ''' <summary>
  ''' A TemplatesDataSet is filled in place; any other DataSet gets a temporary TemplatesDataSet
  ''' that is filled and then merged in. Both paths return 0, not the number of rows loaded.
  ''' </summary>
  Public Overridable Function Fill(ByVal dataSet As System.Data.DataSet) As Integer Implements System.Data.IDataAdapter.Fill, IdpDefaultEmailMessageDataAdapter.Fill
    dpDefaultEmailMessageSet = TryCast(dataSet, TemplatesDataSet)

    If Not (dpDefaultEmailMessageSet Is Nothing) Then
      Return (Fill(dpDefaultEmailMessageSet))
    Else
      dpDefaultEmailMessageSet = New TemplatesDataSet
      Fill(dpDefaultEmailMessageSet)
      dataSet.Merge(dpDefaultEmailMessageSet)
      Return (0)
    End If
  End Function
#End Region

#End Region

#Region "dotnetPower legacy"

#Region "FillPage of the dataset"
  ''' <summary>
  ''' Same dispatch as Fill, with the page bounds passed through unchanged.
  ''' </summary>
  Public Overridable Function FillPage(ByVal dataSet As System.Data.DataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IdpDefaultEmailMessageDataAdapter.FillPage
    dpDefaultEmailMessageSet = TryCast(dataSet, TemplatesDataSet)

    If Not (dpDefaultEmailMessageSet Is Nothing) Then
      Return (FillPage(dpDefaultEmailMessageSet, startRow, maxRows))
    Else
      dpDefaultEmailMessageSet = New TemplatesDataSet
      FillPage(dpDefaultEmailMessageSet, startRow, maxRows)
      dataSet.Merge(dpDefaultEmailMessageSet)
      Return (0)
    End If
  End Function
#End Region

#Region "Fill Templates dataset."
  ''' <summary>
  ''' Initialize runs before the connection is requested because it may pick up the thread's
  ''' transaction. The Finally disposes the store even when the query fails.
  ''' </summary>
  Public Overridable Function Fill(ByVal dataSet As TemplatesDataSet) As Integer Implements IdpDefaultEmailMessageDataAdapter.Fill
    Initialize()

    Try
      Me.connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
      Me.dpDefaultEmailMessageSet = dataSet
      ' This row is only a placeholder; executePrivate creates a fresh row for each record.
      Me.rowTemplates = Me.dpDefaultEmailMessageSet.Templates.NewTemplatesRow

      orderString = GetOrderString(Order, True)
      reverseOrderString = GetOrderString(Order, False)

      ' maxRows -1 selects the unpaged query. Because count starts at 0 and only rises, the loop's
      ' count <> maxRows test never stops it early.
      executePrivate(0, -1)
    Finally
      Cleanup()
    End Try

    Return (0)
  End Function
#End Region

#Region "FillPage Templates dataset."
  Public Overridable Function FillPage(ByVal dataSet As TemplatesDataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IdpDefaultEmailMessageDataAdapter.FillPage
    Initialize()

    Try
      Me.connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
      Me.dpDefaultEmailMessageSet = dataSet
      Me.rowTemplates = Me.dpDefaultEmailMessageSet.Templates.NewTemplatesRow

      orderString = GetOrderString(Order, True)
      reverseOrderString = GetOrderString(Order, False)

      ' A startRow of 0 yields the TOP form; any other value switches to ROW_NUMBER paging when
      ' maxRows is not negative.
      executePrivate(startRow, maxRows)
    Finally
      Cleanup()
    End Try

    Return (0)
  End Function
#End Region

#Region "Get Templates record count"
  ''' <summary>
  ''' The Finally disposes the store even if the count query throws.
  ''' </summary>
  Public Overridable Function GetRecordCount() As Integer Implements IdpDefaultEmailMessageDataAdapter.GetRecordCount
    Dim theRecordCount As Integer

    Try
      theRecordCount = GetInternalRecordCount()
    Finally
      Cleanup()
    End Try

    Return (theRecordCount)
  End Function

  ''' <summary>
  ''' Counts with Filter and the fixed ContactTypeID and DefaultTemplate conditions, as the fill does.
  ''' </summary>
  Private Function GetInternalRecordCount() As Integer
    Me.connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

    Dim sWhere As String = " WHERE " & filterString & "  (TM1.[ContactTypeID] = 2) AND (TM1.[DefaultTemplate] = 1)"

    scmdbuf = "SELECT COUNT(*) FROM [Templates] TM1" & sWhere & "  "
    Me.cmTemplatesSelect1 = connDefault.GetCommand(scmdbuf, False)
    cmTemplatesSelect1.ErrorMask = cmTemplatesSelect1.ErrorMask Or ErrorMask.NoMoreRows

    ' Column 0 is read without a Read call, relying on FetchData leaving the reader on the result
    ' row.
    TemplatesSelect1 = cmTemplatesSelect1.FetchData
    If TemplatesSelect1.IsDBNull(0) Then
      m_RecordCount = 0
    Else
      m_RecordCount = TemplatesSelect1.GetInt32(0)
    End If
    TemplatesSelect1.Close()

    Return (m_RecordCount)
  End Function
#End Region

#Region "Fill Templates."
  ''' <summary>
  ''' Picks one of three query shapes from the page bounds and copies every returned row into the
  ''' Templates table. A negative maxRows loads all rows, and startRow is ignored. startRow 0 uses
  ''' TOP. Any other startRow numbers the rows and keeps positions startRow+1 to startRow+maxRows,
  ''' so startRow 20 and maxRows 10 give BETWEEN 21 AND 30.
  ''' </summary>
  Public Sub executePrivate(ByVal startRow As Integer, ByVal maxRows As Integer)
    m_WhereString = " WHERE " & filterString & "  " & "(TM1.[ContactTypeID] = 2) AND (TM1.[DefaultTemplate] = 1)"

    If maxRows >= 0 Then
      If startRow = 0 Then
        ' maxRows 0 gives TOP 0, and the loop test count <> 0 also ends at once, so the page is
        ' empty.
        scmdbuf = "SELECT " & "TOP " & maxRows.ToString & " " & " TM1.[TemplateID], TM1.[TemplateName], TM1.[MessageSubjectLine], TM1.[ContactTypeID], TM1.[TemplateText], TM1.[DefaultTemplate]  FROM [Templates] TM1" & m_WhereString & "" & orderString & ""
      Else
        If Not (m_WhereString.TrimEnd(" "c) = "".TrimEnd(" "c)) Then
          sWhereSep = " AND "
        Else
          sWhereSep = " WHERE "
        End If

        ' orderString carries its own ORDER BY keyword, as OVER ( ... ) requires. With an empty
        ' Order the OVER clause has no ORDER BY, which SQL Server rejects for ROW_NUMBER, so
        ' paging past the first page needs a non-empty Order.
        scmdbuf = " SELECT * FROM ( SELECT " & " TM1.[TemplateID], TM1.[TemplateName], TM1.[MessageSubjectLine], TM1.[ContactTypeID], TM1.[TemplateText], TM1.[DefaultTemplate], ROW_NUMBER() OVER " & " ( " & orderString & " ) AS DK_PAGENUM  " _
                  & " FROM [Templates] TM1 " & m_WhereString & " ) AS DK_PAGE WHERE DK_PAGENUM BETWEEN " & (startRow + 1).ToString & " AND " & (startRow + maxRows).ToString
      End If
    Else
      scmdbuf = "SELECT " & "TM1.[TemplateID], TM1.[TemplateName], TM1.[MessageSubjectLine], TM1.[ContactTypeID], TM1.[TemplateText], TM1.[DefaultTemplate]" & " FROM [Templates] TM1" & m_WhereString & "" & orderString & " "
    End If
    Me.cmTemplatesSelect2 = connDefault.GetCommand(scmdbuf, False)
    cmTemplatesSelect2.ErrorMask = cmTemplatesSelect2.ErrorMask Or ErrorMask.NoMoreRows

    TemplatesSelect2 = cmTemplatesSelect2.FetchData
    Dim count As Integer = 0

    ' Columns are read before any Read call, relying on FetchData having positioned on the first
    ' row and set HasMoreRows. Each pass ends by advancing and storing whether another row exists,
    ' and count <> maxRows caps the rows added at maxRows.
    Do While cmTemplatesSelect2.HasMoreRows AndAlso count <> maxRows
      m_TemplateID = dsDefault.Db.GetInt32(TemplatesSelect2, 0, _
          m__TemplateIDIsNull)
      m_TemplateName = dsDefault.Db.GetString(TemplatesSelect2, 1, _
          m__TemplateNameIsNull)
      m_MessageSubjectLine = dsDefault.Db.GetString(TemplatesSelect2, 2, _
          m__MessageSubjectLineIsNull)
      m_ContactTypeID = dsDefault.Db.GetInt32(TemplatesSelect2, 3, _
          m__ContactTypeIDIsNull)
      m_TemplateText = dsDefault.Db.GetString(TemplatesSelect2, 4, _
          m__TemplateTextIsNull)
      m_DefaultTemplate = dsDefault.Db.GetBoolean(TemplatesSelect2, 5, _
          m__DefaultTemplateIsNull)

      ' A new row is needed per record, since a DataRow can belong to a table only once.
      rowTemplates = Me.dpDefaultEmailMessageSet.Templates.NewTemplatesRow
      ' The null flag chooses DBNull, so a column that was NULL in the database stays null instead
      ' of taking whatever value the getter returned.
      rowTemplates.Item("TemplateID") = IIf(m__TemplateIDIsNull, Convert.DBNull, m_TemplateID)
      rowTemplates.Item("TemplateName") = IIf(m__TemplateNameIsNull, Convert.DBNull, m_TemplateName)
      rowTemplates.Item("MessageSubjectLine") = IIf(m__MessageSubjectLineIsNull, Convert.DBNull, m_MessageSubjectLine)
      rowTemplates.Item("ContactTypeID") = IIf(m__ContactTypeIDIsNull, Convert.DBNull, m_ContactTypeID)
      rowTemplates.Item("TemplateText") = IIf(m__TemplateTextIsNull, Convert.DBNull, m_TemplateText)
      rowTemplates.Item("DefaultTemplate") = IIf(m__DefaultTemplateIsNull, Convert.DBNull, m_DefaultTemplate)
      Me.AddRowTemplates()

      count = count + 1
      Me.cmTemplatesSelect2.HasMoreRows = TemplatesSelect2.Read()
    Loop
    TemplatesSelect2.Close()

    Me.Cleanup()
  End Sub

  Protected Sub Cleanup()
    dsDefault.Dispose()
  End Sub

  ''' <summary>
  ''' AcceptChanges marks the new row Unchanged, so loaded rows do not show up as pending inserts in
  ''' GetChanges.
  ''' </summary>
  Private Sub AddRowTemplates()
    Me.dpDefaultEmailMessageSet.Templates.AddTemplatesRow(Me.rowTemplates)
    Me.rowTemplates.AcceptChanges()
  End Sub
#End Region

#Region "Filter properties"
  ''' <summary>
  ''' Only filterString, built by QueryHelper.AddFilterString, reaches the SQL. It sits directly in
  ''' front of the fixed ContactTypeID and DefaultTemplate condition in both the fill and count
  ''' queries, with no separator added here.
  ''' </summary>
  Public Property Filter() As String Implements IdpDefaultEmailMessageDataAdapter.Filter
    Get
      Return filterCondition
    End Get
    Set(ByVal Value As String)
      filterCondition = Value
      filterString = QueryHelper.AddFilterString(filterCondition)
    End Set
  End Property
#End Region

#Region "Initialize order for Templates"
  ''' <summary>
  ''' Default order is ContactTypeID, then TemplateID ascending. Every loaded row has ContactTypeID 2,
  ''' so TemplateID fixes the row sequence and the contents of a page.
  ''' </summary>
  Private Sub Init_order_Templates()
    Me.Order = New ArrayList

    Order.Add(New OrderAttribute(Attribute.ContactTypeID, True))
    Order.Add(New OrderAttribute(Attribute.TemplateID, True))

  End Sub
#End Region

#Region "GetAttributeName Function"
  Public Shared Function GetAttributeName(ByVal attribute As Attribute) As String
    Return (attributeNames(attribute))
  End Function
#End Region

#Region "Initialize Data Definition Fields."
  ''' <summary>
  ''' Resets all per-fill state so values from an earlier fill cannot carry into the next. The row
  ''' values go back to 0, empty or False and their null flags to False.
  ''' </summary>
  Private Sub Initialize()
    resourceManager = Deklarit.Utils.ResourceManager.Instance()
    resourceManagerTables = New ResourceManager("Tables", _
        System.Reflection.Assembly.GetExecutingAssembly)

    scmdbuf = ""
    Me.m_WhereString = ""
    Me.m_RecordCount = 0
    Me.sWhereSep = ""

    Me.m__TemplateIDIsNull = False
    Me.m_TemplateID = 0
    Me.m__TemplateNameIsNull = False
    Me.m_TemplateName = ""
    Me.m__MessageSubjectLineIsNull = False
    Me.m_MessageSubjectLine = ""
    Me.m__ContactTypeIDIsNull = False
    Me.m_ContactTypeID = 0
    Me.m__TemplateTextIsNull = False
    Me.m_TemplateText = ""
    Me.m__DefaultTemplateIsNull = False
    Me.m_DefaultTemplate = False

    ' The slot is read only when no transaction was set, so an explicitly assigned Transaction is
    ' never replaced. A slot holding Nothing leaves the fill without a transaction.
    If (Transaction Is Nothing) Then
      Transaction = System.Threading.Thread.GetData(System.Threading.Thread.GetNamedDataSlot(DeklaritTransaction.TransactionSlotName))
    End If

  End Sub
#End Region

#End Region

#Region "Attributes"
  ''' <summary>
  ''' Indexed by the Attribute enum values 0 to 5, so its order must match the enum.
  ''' </summary>
  Private Shared attributeNames() As String = {"TM1.[TemplateID]", _
                                              "TM1.[TemplateName]", _
                                              "TM1.[MessageSubjectLine]", _
                                              "TM1.[ContactTypeID]", _
                                              "TM1.[TemplateText]", _
                                              "TM1.[DefaultTemplate]"}
#End Region

End Class
End Namespace
