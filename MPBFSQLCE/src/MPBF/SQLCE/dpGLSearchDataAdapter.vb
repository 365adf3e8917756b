' Loads GeneralLedger rows joined to their Client rows into a dpGLSearchDataSet, filtered by
' transaction type and optionally by GLID and GLGUID, and can also count the matching rows. The
' typed Fill and FillPage overloads store the filter values in the shared parameter array and
' private fields, rebuild the ORDER BY text from Order, and then call executePrivate.
' executePrivate builds the SELECT, skips startRow rows and copies up to maxRows rows into the
' data set. The untyped and argument-less overloads route back to the typed ones using the last
' stored parameter values. Each fill or count ends by disposing the DataStore through Cleanup.
Option Explicit On

Imports System
Imports System.Threading
Imports Deklarit.Data
Imports Deklarit.Utils
Imports vellaLix.MPBF.SQLCE

Namespace MPBF.SQLCE
Public Class dpGLSearchDataAdapter
  Inherits System.Object
  Implements System.Data.IDataAdapter, IdpGLSearchDataAdapter


#Region " IDataAdapter "

  ''' <summary>
  ''' Creates the DataStore from the SQL CE handler, the configured connection string and the
  ''' thread-slot transaction name. It then starts with an empty Order, so both precomputed order
  ''' strings are empty.
  ''' </summary>
  Public Sub New()
    MyBase.New()
    dsDefault = New Deklarit.Data.DataStore(New Deklarit.Data.SqlCeHandler(), Configuration.ConnectionString, DeklaritTransaction.TransactionSlotName)
    Init_order_Generalledger()
    orderString = GetOrderString(Order, True)
    reverseOrderString = GetOrderString(Order, False)
  End Sub

  ''' <summary>
  ''' Passed to GetReadWriteConnection on each fill or count. Initialize fills it from the thread's
  ''' named data slot only while it is still Nothing.
  ''' </summary>
  Public Property Transaction() As System.Data.IDbTransaction Implements IdpGLSearchDataAdapter.Transaction
    Get
      Return daCurrentTransaction
    End Get
    Set(ByVal Value As System.Data.IDbTransaction)
      daCurrentTransaction = Value
    End Set
  End Property

  ''' <summary>
  ''' Holds OrderAttribute items. The typed Fill and FillPage read it again on each call, so changes
  ''' made between calls apply to the next fill.
  ''' </summary>
  Public Property Order() As ArrayList
    Get
      Return orderArray
    End Get
    Set(ByVal Value As ArrayList)
      orderArray = Value
    End Set
  End Property

  'Get an Order String from an ArrayList
  Shared Function GetOrderString(ByVal ListOrder As ArrayList, ByVal AscendingOrder As Boolean) As String
    ' Builds the ORDER BY clause, flipping each item's direction when AscendingOrder is False.
    ' Example: GLID ascending then GLAmount descending, with True, gives " ORDER BY  T1.[GLID],
    ' T1.[GLAmount] DESC"; with False it gives " ORDER BY  T1.[GLID] DESC,  T1.[GLAmount]". An
    ' empty list gives "". Items of any other type fail the cast in the loop.
    Dim attOrder As OrderAttribute, orderString As String
    orderString = ""
    Dim sep As String = ""
    If ListOrder.Count > 0 Then sep = " ORDER BY "


    For Each attOrder In ListOrder
      If attOrder.OrderAttributeAscending = AscendingOrder Then
        orderString = orderString & sep & " " & attOrder.OrderAttributeString
      Else
        orderString = orderString & sep & " " & attOrder.OrderAttributeString & " DESC"
      End If
      sep = ", "
    Next

    Return orderString
  End Function

  ''' <summary>
  ''' The getter always returns Passthrough and the setter discards its value.
  ''' </summary>
  Public Property MissingMappingAction() As System.Data.MissingMappingAction Implements IdpGLSearchDataAdapter.MissingMappingAction
    Get
      Return System.Data.MissingMappingAction.Passthrough
    End Get
    Set(ByVal Value As System.Data.MissingMappingAction)
    End Set
  End Property

  ''' <summary>
  ''' The getter always returns Ignore and the setter discards its value.
  ''' </summary>
  Public Property MissingSchemaAction() As System.Data.MissingSchemaAction Implements IdpGLSearchDataAdapter.MissingSchemaAction
    Get
      Return System.Data.MissingSchemaAction.Ignore
    End Get
    Set(ByVal Value As System.Data.MissingSchemaAction)
    End Set
  End Property

  Public ReadOnly Property TableMappings() As System.Data.ITableMappingCollection Implements IdpGLSearchDataAdapter.TableMappings
    Get
      ' A new empty collection is built on every read, so mappings added to it are not kept.
      Dim mappings As System.Data.Common.DataTableMappingCollection
      mappings = New System.Data.Common.DataTableMappingCollection
      Return CType(mappings, System.Data.ITableMappingCollection)
    End Get
  End Property

  ''' <summary>
  ''' Returns the data set's existing tables without touching the database, and schemaType is not
  ''' used. A data set with no tables gives a zero-length array, since the bound is Count - 1 = -1.
  ''' </summary>
  Public Overridable Function FillSchema(ByVal dataSet As System.Data.DataSet, ByVal schemaType As System.Data.SchemaType) As System.Data.DataTable() Implements System.Data.IDataAdapter.FillSchema
    Dim dataTables(dataSet.Tables.Count - 1) As System.Data.DataTable

    dataSet.Tables.CopyTo(dataTables, 0)
    Return dataTables
  End Function

  Public Overridable Function Update(ByVal dataSet As System.Data.DataSet) As Integer Implements System.Data.IDataAdapter.Update
    ' The adapter only reads, so any update attempt throws.
    Throw New System.InvalidOperationException
  End Function

  ''' <summary>
  ''' Creates the three parameters once, in the order type ID, GLID, GLGUID. SetFillParameters and
  ''' the argument-less overloads index them as 0, 1 and 2, so that order must stay. Their values
  ''' stay Nothing until SetFillParameters runs.
  ''' </summary>
  Public Overridable Function GetFillParameters() As System.Data.IDataParameter() Implements System.Data.IDataAdapter.GetFillParameters
    If Not fillDataParameters Is Nothing Then
      Return fillDataParameters
    End If

    Dim par_gLTransactionTypeID As System.Data.SqlServerCe.SqlCeParameter = New System.Data.SqlServerCe.SqlCeParameter("GLTransactionTypeID", System.Data.SqlDbType.Int)
    Dim par_gLID As System.Data.SqlServerCe.SqlCeParameter = New System.Data.SqlServerCe.SqlCeParameter("GLID", System.Data.SqlDbType.Int)
    Dim par_gLGUID As System.Data.SqlServerCe.SqlCeParameter = New System.Data.SqlServerCe.SqlCeParameter("GLGUID", System.Data.SqlDbType.UniqueIdentifier)
    fillDataParameters = New System.Data.SqlServerCe.SqlCeParameter() {par_gLTransactionTypeID, par_gLID, par_gLGUID}
    Return fillDataParameters
  End Function

  Private Sub SetFillParameters(ByVal gLTransactionTypeID As Integer, ByVal gLID As Integer, ByVal gLGUID As System.Guid)
    ' Values are written on every call; the argument-less Fill and FillPage reuse the last ones.
    ' The query text itself uses the arguments passed to each call.
    If IsNothing(fillDataParameters) Then
      GetFillParameters()
    End If
    fillDataParameters(0).Value = gLTransactionTypeID
    fillDataParameters(1).Value = gLID
    fillDataParameters(2).Value = gLGUID
  End Sub


  Public Overridable Function Fill(ByVal dataSet As dpGLSearchDataSet, ByVal gLTransactionTypeID As Integer, ByVal gLID As Integer, ByVal gLGUID As System.Guid) As Integer Implements IdpGLSearchDataAdapter.Fill
    ' Resets every working field before the connection is taken. The Finally block disposes the
    ' DataStore even when the query throws. The return value is always 0, not a row count.
    Initialize()

    Try
      connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

      dpGLSearchSet = dataSet
      SetFillParameters(gLTransactionTypeID, gLID, gLGUID)
      AV8GLTrans = gLTransactionTypeID
      AV9GLID = gLID
      AV10GLGUID = gLGUID
      ' Recomputed on each call so that Order changes made after construction are used.
      orderString = GetOrderString(Order, True)
      reverseOrderString = GetOrderString(Order, False)

      ' A maxRows of -1 never equals rowsAffected, which starts at 0 and only grows, so every row
      ' is added.
      executePrivate(0, -1)

    Finally
      Cleanup()
    End Try
    Return 0
  End Function


  ''' <summary>
  ''' Rows before startRow are read and discarded on the client. Example: startRow 20 and maxRows 10
  ''' add the 21st to 30th rows of the ordered result. maxRows 0 adds nothing, and a negative
  ''' startRow skips nothing.
  ''' </summary>
  Public Overridable Function FillPage(ByVal dataSet As dpGLSearchDataSet, ByVal gLTransactionTypeID As Integer, ByVal gLID As Integer, ByVal gLGUID As System.Guid, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IdpGLSearchDataAdapter.FillPage
    Initialize()

    Try
      connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

      dpGLSearchSet = dataSet
      SetFillParameters(gLTransactionTypeID, gLID, gLGUID)
      AV8GLTrans = gLTransactionTypeID
      AV9GLID = gLID
      AV10GLGUID = gLGUID
      orderString = GetOrderString(Order, True)
      reverseOrderString = GetOrderString(Order, False)

      executePrivate(startRow, maxRows)
    Finally
      Cleanup()
    End Try
    Return 0
  End Function

  ''' <summary>
  ''' Runs the same join and filter as executePrivate but with COUNT(*) and no ordering. Initialize
  ''' is not called here, so Transaction is used exactly as it was last set.
  ''' </summary>
  Public Overridable Function GetRecordCount(ByVal gLTransactionTypeID As Integer, ByVal gLID As Integer, ByVal gLGUID As System.Guid) As Integer Implements IdpGLSearchDataAdapter.GetRecordCount
    Try
      SetFillParameters(gLTransactionTypeID, gLID, gLGUID)
      Return GetInternalRecordCount(gLTransactionTypeID, gLID, gLGUID)
    Finally
      Cleanup()
    End Try
  End Function

  Private Function GetInternalRecordCount(ByVal gLTransactionTypeID As Integer, ByVal gLID As Integer, ByVal gLGUID As System.Guid) As Integer
    connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

    scmdbuf = "SELECT COUNT(*) FROM ([GeneralLedger] T1 INNER JOIN [Client] T2 ON T2.[ClientGUID] = T1.[ClientGUID])"
    ' The type ID is written into the SQL text through StringUtil.Str with width 5 and no
    ' decimals. The parameter array is only checked below for whether values are present.
    scmdbuf &= " WHERE (T1.[GLTransactionTypeID] = " & StringUtil.Str(CDec(gLTransactionTypeID), 5, 0) & ")"
    sWhereString = ""
    ' SetFillParameters has just run, so the value is present and a GLID of 0 means no GLID
    ' filter.
    If Not IsNothing(fillDataParameters(1).Value) AndAlso gLID <> 0 Then
      sWhereString &= " and (T1.[GLID] = " & StringUtil.Str(CDec(gLID), 5, 0) & ")"
    End If
    If Not IsNothing(fillDataParameters(2).Value) Then
      Dim guidEmpty As System.Guid = System.Guid.Empty
      ' Guid.Empty means no GUID filter; any other GUID is compared by its string form.
      If Not guidEmpty.Equals(gLGUID) Then
        sWhereString &= " and (T1.[GLGUID] = '" & gLGUID.ToString() & "')"
      End If
    End If
    scmdbuf &= sWhereString

    cmGeneralLedgerSelect1 = connDefault.GetNewCommand(scmdbuf, False)
    cmGeneralLedgerSelect1.ErrorMask = cmGeneralLedgerSelect1.ErrorMask Or CType(1, ErrorMask)
    GeneralLedgerSelect1 = cmGeneralLedgerSelect1.FetchData()
    ' A DBNull count is reported as 0.
    If GeneralLedgerSelect1.IsDBNull(0) Then
      m_RecordCount = 0
    Else
      m_RecordCount = GeneralLedgerSelect1.GetInt32(0)
    End If
    GeneralLedgerSelect1.Close()
    Return m_RecordCount

  End Function
  Overridable Function Fill(ByVal dataSet As System.Data.DataSet) As Integer Implements System.Data.IDataAdapter.Fill, IdpGLSearchDataAdapter.Fill
    ' A dpGLSearchDataSet is filled directly. Any other DataSet gets a fresh typed set that is
    ' filled and then merged in. Both paths use the parameter values stored by the last
    ' argument-taking call.
    If dataSet Is Nothing Then
      Throw New ArgumentNullException("dataSet")
    End If
    dpGLSearchSet = TryCast(dataSet, dpGLSearchDataSet)
    If Not IsNothing(dpGLSearchSet) Then

      Return Fill(dpGLSearchSet)

    End If

    dpGLSearchSet = New dpGLSearchDataSet()
    Fill(dpGLSearchSet)
    dataSet.Merge(dpGLSearchSet)

    Return 0
  End Function
  Overridable Function FillPage(ByVal dataSet As System.Data.DataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IdpGLSearchDataAdapter.FillPage
    ' Like Fill, a typed set is paged directly, and any other set receives a merged copy of one
    ' page.
    dpGLSearchSet = TryCast(dataSet, dpGLSearchDataSet)
    If Not IsNothing(dpGLSearchSet) Then

      Return FillPage(dpGLSearchSet, startRow, maxRows)

    End If

    dpGLSearchSet = New dpGLSearchDataSet()
    FillPage(dpGLSearchSet, startRow, maxRows)
    dataSet.Merge(dpGLSearchSet)

    Return 0
  End Function
  Overridable Function Fill(ByVal dataSet As dpGLSearchDataSet) As Integer Implements IdpGLSearchDataAdapter.Fill
    ' Rebuilds the arguments by parsing the text of the stored parameter values. It throws
    ' ArgumentException when the parameters were never created. If GetFillParameters created them
    ' but no values were set, the ToString call on Nothing throws.
    If Not IsNothing(fillDataParameters) Then
      Fill(dataSet, Integer.Parse(fillDataParameters(0).Value.ToString()), Integer.Parse(fillDataParameters(1).Value.ToString()), CType(New System.Guid(fillDataParameters(2).Value.ToString), System.Guid))
    Else
      Throw New System.ArgumentException
    End If
    Return 0
  End Function
  Overridable Function FillPage(ByVal dataSet As dpGLSearchDataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IdpGLSearchDataAdapter.FillPage
    ' Same rebuilding of the last stored values as the argument-less Fill, with paging added.
    If Not IsNothing(fillDataParameters) Then
      FillPage(dataSet, Integer.Parse(fillDataParameters(0).Value.ToString()), Integer.Parse(fillDataParameters(1).Value.ToString()), CType(New System.Guid(fillDataParameters(2).Value.ToString), System.Guid), startRow, maxRows)
    Else
      Throw New System.ArgumentException
    End If
    Return 0
  End Function

  ''' <summary>
  ''' Reads the filter from AV8GLTrans, AV9GLID and AV10GLGUID and the ordering from orderString, so
  ''' callers must set these and connDefault first.
  ''' </summary>
  Sub executePrivate(ByVal startRow As Integer, ByVal maxRows As Integer)
    Dim rowsAffected As Integer

    scmdbuf = "SELECT T1.[GLGUID], T1.[ClientGUID], T2.[FirstName], T2.[LastName], T1.[GLAmount], T1.[GLID], T1.[GLTransactionDateTime], T1.[GLTransactionTypeID] FROM ([GeneralLedger] T1 INNER JOIN [Client] T2 ON T2.[ClientGUID] = T1.[ClientGUID])"
    scmdbuf = scmdbuf & " WHERE (T1.[GLTransactionTypeID] = " & StringUtil.Str(CDec(AV8GLTrans), 5, 0) & ")"
    sWhereString = ""
    ' A GLID of 0 adds no GLID condition, so every GLID of the chosen type matches.
    If Not IsNothing(fillDataParameters(1).Value) AndAlso AV9GLID <> 0 Then
      sWhereString = sWhereString & " and (T1.[GLID] = " & StringUtil.Str(CDec(AV9GLID), 5, 0) & ")"
    End If
    If Not IsNothing(fillDataParameters(2).Value) Then
      Dim guidEmpty As System.Guid = System.Guid.Empty
      If Not guidEmpty.Equals(AV10GLGUID) Then
        sWhereString = sWhereString & " and (T1.[GLGUID] = '" & AV10GLGUID.ToString() & "')"
      End If
    End If


    scmdbuf = scmdbuf + sWhereString
    ' ORDER BY is appended only when Order produced non-blank text.
    If orderString.TrimEnd(" "c) <> "".TrimEnd(" "c) Then
      scmdbuf = scmdbuf + orderString
    End If

    cmGeneralLedgerSelect2 = connDefault.GetNewCommand(scmdbuf, False)
    cmGeneralLedgerSelect2.ErrorMask = cmGeneralLedgerSelect2.ErrorMask Or CType(1, ErrorMask)
    GeneralLedgerSelect2 = cmGeneralLedgerSelect2.FetchData()
    ' Skips rows one read at a time, and stops early if the result runs out before startRow
    ' reaches 0.
    While cmGeneralLedgerSelect2.HasMoreRows AndAlso startRow > 0
      startRow -= 1
      cmGeneralLedgerSelect2.HasMoreRows = GeneralLedgerSelect2.Read
    End While
    rowsAffected = 0
    ' Stops at the end of the result or once maxRows rows have been added.
    While cmGeneralLedgerSelect2.HasMoreRows AndAlso rowsAffected <> maxRows
      'retrieve Command into program column variables
      m_GLGUID = dsDefault.Db.GetGuidNE(GeneralLedgerSelect2, 0, m__GLGUIDIsNull)
      m_ClientGUID = dsDefault.Db.GetGuidNE(GeneralLedgerSelect2, 1, m__ClientGUIDIsNull)
      m_FirstName = dsDefault.Db.GetString(GeneralLedgerSelect2, 2, m__FirstNameIsNull).TrimEnd(" "c)
      m_LastName = dsDefault.Db.GetString(GeneralLedgerSelect2, 3, m__LastNameIsNull).TrimEnd(" "c)
      m_GLAmount = dsDefault.Db.GetDecimal(GeneralLedgerSelect2, 4, m__GLAmountIsNull)
      m_GLID = dsDefault.Db.GetInt32(GeneralLedgerSelect2, 5, m__GLIDIsNull)
      m_GLTransactionDateTime = dsDefault.Db.GetDateTimeNE(GeneralLedgerSelect2, 6, m__GLTransactionDateTimeIsNull)
      m_GLTransactionTypeID = dsDefault.Db.GetInt32NE(GeneralLedgerSelect2, 7, m__GLTransactionTypeIDIsNull)
      m_FirstName = dsDefault.Db.GetString(GeneralLedgerSelect2, 2, m__FirstNameIsNull).TrimEnd(" "c)
      m_LastName = dsDefault.Db.GetString(GeneralLedgerSelect2, 3, m__LastNameIsNull).TrimEnd(" "c)
      ' The combined forms "LastName, FirstName" and "FirstName LastName" are built when both
      ' parts are present, and are empty otherwise.
      If Not m__LastNameIsNull AndAlso Not m__FirstNameIsNull Then
        m_ClientLastFirstName = m_LastName & ", " & m_FirstName
      Else
        m_ClientLastFirstName = ""
      End If
      If Not m__FirstNameIsNull AndAlso Not m__LastNameIsNull Then
        m_ClientFirstLastName = m_FirstName & " " & m_LastName
      Else
        m_ClientFirstLastName = ""
      End If
      ' Each column gets DBNull when its null flag was set by the read, or the read value
      ' otherwise. The two combined name columns always get a string.
      rowGeneralLedger = dpGLSearchSet.GeneralLedger.NewGeneralLedgerRow
      rowGeneralLedger("GLGUID") = IIf(m__GLGUIDIsNull, CType(System.Convert.DBNull, Object), CType(m_GLGUID, Object))
      rowGeneralLedger("ClientGUID") = IIf(m__ClientGUIDIsNull, CType(System.Convert.DBNull, Object), CType(m_ClientGUID, Object))
      rowGeneralLedger("FirstName") = IIf(m__FirstNameIsNull, CType(System.Convert.DBNull, Object), CType(m_FirstName, Object))
      rowGeneralLedger("LastName") = IIf(m__LastNameIsNull, CType(System.Convert.DBNull, Object), CType(m_LastName, Object))
      rowGeneralLedger.ClientFirstLastName = m_ClientFirstLastName
      rowGeneralLedger.ClientLastFirstName = m_ClientLastFirstName
      rowGeneralLedger("GLAmount") = IIf(m__GLAmountIsNull, CType(System.Convert.DBNull, Object), CType(m_GLAmount, Object))
      rowGeneralLedger("GLID") = IIf(m__GLIDIsNull, CType(System.Convert.DBNull, Object), CType(m_GLID, Object))
      rowGeneralLedger("GLTransactionDateTime") = IIf(m__GLTransactionDateTimeIsNull, CType(System.Convert.DBNull, Object), CType(m_GLTransactionDateTime, Object))
      rowGeneralLedger("GLTransactionTypeID") = IIf(m__GLTransactionTypeIDIsNull, CType(System.Convert.DBNull, Object), CType(m_GLTransactionTypeID, Object))
      ' The row is added and accepted, so filled rows show as Unchanged rather than Added.
      AddRowGeneralledger()
      rowsAffected += 1
      cmGeneralLedgerSelect2.HasMoreRows = GeneralLedgerSelect2.Read
    End While

    GeneralLedgerSelect2.Close()
    ' Disposes the DataStore here, and the caller's Finally block calls Cleanup again afterwards.
    Cleanup()
  End Sub


#End Region

#Region " Field Attributes "

  ''' <summary>
  ''' The values are indexes into attributeNames, so the enum and the array must keep the same
  ''' order.
  ''' </summary>
  Enum Attribute
    GLGUID = 0
    ClientGUID = 1
    FirstName = 2
    LastName = 3
    GLAmount = 4
    GLID = 5
    GLTransactionDateTime = 6
    GLTransactionTypeID = 7
  End Enum

  ' Define an OrderAttribute class
  Public Class OrderAttribute
    Public OrderAttributeName As Attribute
    Public OrderAttributeAscending As Boolean
    Public OrderAttributeString As String
    Sub New(ByVal attributeName As Attribute, ByVal ascending As Boolean)

      OrderAttributeName = attributeName
      OrderAttributeAscending = ascending
      ' The SQL column text is fixed when the item is created, from the shared attributeNames
      ' array.
      OrderAttributeString = attributeNames(CType(OrderAttributeName, Integer))

    End Sub
    ''' <summary>
    ''' Shorthand for an ascending sort on the given column.
    ''' </summary>
    Sub New(ByVal attributeName As Attribute)

      OrderAttributeName = attributeName
      OrderAttributeAscending = True
      OrderAttributeString = attributeNames(CType(OrderAttributeName, Integer))

    End Sub
  End Class

  ' Array for table columns (Fields), used for mapping index to name
  Private Shared attributeNames() As String = New String() {"T1.[GLGUID]", "T1.[ClientGUID]", "T2.[FirstName]", "T2.[LastName]", "T1.[GLAmount]", "T1.[GLID]", "T1.[GLTransactionDateTime]", "T1.[GLTransactionTypeID]"}

  ''' <summary>
  ''' Example: Attribute.GLAmount (4) maps to "T1.[GLAmount]".
  ''' </summary>
  Public Shared Function GetAttributeName(ByVal attributeValue As Attribute) As String
    Return attributeNames(CType(attributeValue, Integer))
  End Function

#End Region

#Region " Cleanup "
  ''' <summary>
  ''' Disposes the DataStore created in the constructor; later fills and counts reuse that same
  ''' instance.
  ''' </summary>
  Protected Sub Cleanup()
    dsDefault.Dispose()

  End Sub

  Private Sub AddRowGeneralledger()
    dpGLSearchSet.GeneralLedger.AddGeneralLedgerRow(rowGeneralLedger)
    ' Clears the row's Added state so the data set reports no pending changes after a fill.
    rowGeneralLedger.AcceptChanges()
  End Sub

#End Region

#Region " Initialize Methods "
  Private Sub Init_order_Generalledger()

    ' Empty by default, so results come back in whatever order the database returns them until
    ' Order is given items.
    Order = New ArrayList()

  End Sub


  ''' <summary>
  ''' Resets every working value so that nothing from an earlier call leaks into the next rows.
  ''' </summary>
  Private Sub Initialize()
    m_ResourceManager = Deklarit.Utils.ResourceManager.Instance
    resourceManagerTables = New System.Resources.ResourceManager("Tables", System.Reflection.Assembly.GetExecutingAssembly)

    AV8GLTrans = 0
    AV9GLID = 0
    AV10GLGUID = System.Guid.Empty
    scmdbuf = ""
    sWhereString = ""
    m_RecordCount = 0
    m__GLGUIDIsNull = False
    m_GLGUID = System.Guid.Empty
    m__ClientGUIDIsNull = False
    m_ClientGUID = System.Guid.Empty
    m__FirstNameIsNull = False
    m_FirstName = ""
    m__LastNameIsNull = False
    m_LastName = ""
    m__GLAmountIsNull = False
    m_GLAmount = 0
    m__GLIDIsNull = False
    m_GLID = 0
    m__GLTransactionDateTimeIsNull = False
    m_GLTransactionDateTime = DateTime.MinValue
    m__GLTransactionTypeIDIsNull = False
    m_GLTransactionTypeID = 0
    m_ClientLastFirstName = ""
    m_ClientFirstLastName = ""
    ' An explicitly set Transaction wins; otherwise the one stored in the thread's named slot is
    ' used.
    If Transaction Is Nothing Then
      Transaction = CType(Thread.GetData(Thread.GetNamedDataSlot(DeklaritTransaction.TransactionSlotName)), System.Data.IDbTransaction)
    End If
  End Sub

#End Region


  ' Internals
  Private daCurrentTransaction As System.Data.IDbTransaction
  Private filterCondition As String, filterString As String, filterStringCond As String
  Private orderString As String, reverseOrderString As String
  Private orderArray As ArrayList
  Private fillDataParameters() As System.Data.SqlServerCe.SqlCeParameter
  Private dpGLSearchSet As dpGLSearchDataSet, rowGeneralLedger As dpGLSearchDataSet.GeneralLedgerRow
  ''' <summary>
  ''' The filter values executePrivate puts into the SQL text, copied from the typed Fill or
  ''' FillPage arguments.
  ''' </summary>
  Private AV8GLTrans As Integer
  Private AV9GLID As Integer
  Private m_RecordCount As Integer
  Private m_GLID As Integer
  Private m_GLTransactionTypeID As Integer
  Private m_GLAmount As Decimal
  Private scmdbuf As String
  Private sWhereString As String
  Private m_GLTransactionDateTime As DateTime
  ''' <summary>
  ''' Null flags written by each Db read for the current row, deciding where DBNull is stored.
  ''' </summary>
  Private m__GLGUIDIsNull As Boolean
  Private m__ClientGUIDIsNull As Boolean
  Private m__FirstNameIsNull As Boolean
  Private m__LastNameIsNull As Boolean
  Private m__GLAmountIsNull As Boolean
  Private m__GLIDIsNull As Boolean
  Private m__GLTransactionDateTimeIsNull As Boolean
  Private m__GLTransactionTypeIDIsNull As Boolean
  Private m_FirstName As String
  Private m_LastName As String
  Private m_ClientLastFirstName As String
  Private m_ClientFirstLastName As String
  Private AV10GLGUID As System.Guid
  Private m_GLGUID As System.Guid
  Private m_ClientGUID As System.Guid
  Private dsDefault As Deklarit.Data.DataStore
  Private m_ResourceManager As System.Resources.ResourceManager, resourceManagerTables As System.Resources.ResourceManager
  ''' <summary>
  ''' Taken afresh on each fill or count from dsDefault using the current Transaction.
  ''' </summary>
  Private connDefault As Deklarit.Data.ReadWriteConnection
  Private cmGeneralLedgerSelect1 As Deklarit.Data.ReadWriteCommand
  Private GeneralLedgerSelect1 As System.Data.IDataReader
  Private cmGeneralLedgerSelect2 As Deklarit.Data.ReadWriteCommand
  Private GeneralLedgerSelect2 As System.Data.IDataReader

End Class

End Namespace
