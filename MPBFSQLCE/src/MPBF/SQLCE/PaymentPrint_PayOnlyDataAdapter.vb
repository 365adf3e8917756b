' Reads general-ledger rows for one ledger GUID from a SQL Server Compact database into a
' PaymentPrint_PayOnlyDataSet, joining in the client, the user who created the entry and the
' payment type. Every Fill and FillPage overload ends in one of the two GUID-taking overloads.
' Those reset per-row state in Initialize, get a connection from the DataStore, store the GUID as
' a fill parameter, rebuild the ORDER BY text from Order and call executePrivate. executePrivate
' builds the SELECT from the optional Filter text, the GUID condition and the ordering, then
' copies reader columns into fields and adds typed rows marked unchanged. A GUID overload,
' GetRecordCount or GetFillParameters must run before the GUID-less overloads, which read the
' stored GUID back, and Update always throws.
#If (Not MPLICENSE_411) Then
Imports System
Imports Deklarit.Data
Imports System.Collections.Generic
Imports System.Data
Imports System.Data.SqlTypes
Imports System.Resources
Imports Microsoft.VisualBasic

Namespace MPBF.SQLCE

  Public Class PaymentPrint_PayOnlyDataAdapter

    Implements System.Data.IDataAdapter, IPaymentPrint_PayOnlyDataAdapter

    ''' <summary>
    ''' Each value indexes attributeNames, so member order here must match the array order; for
    ''' example PaymentType, value 5, maps to T4.[PaymentType].
    ''' </summary>
    Public Enum Attribute
      GLGUID
      ClientGUID
      GLAmount
      GLTransactionDateTime
      GLPaymentTypeGUID
      PaymentType
      GLTransactionNotes
      GLEntryCreatedBy
      UserFirstname
      UserLastName
      GLLocationID
      GLID
      FriendlyClientID
    End Enum

    ''' <summary>
    ''' Column expressions use the join aliases of both queries: T1 GeneralLedger, T2 Client, T3
    ''' Users and T4 PaymentTypes. OrderAttribute and GetAttributeName turn enum values into these
    ''' strings.
    ''' </summary>
    Private Shared attributeNames() As String = New String() { _
       "T1.[GLGUID]", _
       "T1.[ClientGUID]", _
       "T1.[GLAmount]", _
       "T1.[GLTransactionDateTime]", _
       "T1.[GLPaymentTypeGUID]", _
       "T4.[PaymentType]", _
       "T1.[GLTransactionNotes]", _
       "T1.[GLEntryCreatedBy]", _
       "T3.[UserFirstname]", _
       "T3.[UserLastName]", _
       "T1.[GLLocationID]", _
       "T1.[GLID]", _
       "T2.[FriendlyClientID]"}

    ''' <summary>
    ''' One ORDER BY entry: the enum column, its direction and the column expression resolved once
    ''' in the constructor, so GetOrderString needs no further lookup.
    ''' </summary>
    Public Class OrderAttribute

      Public OrderAttributeName As Attribute
      Public OrderAttributeAscending As Boolean
      Public OrderAttributeString As String

      Public Sub New(ByVal attributeName As Attribute, ByVal ascending As Boolean)
        Me.OrderAttributeName = attributeName
        Me.OrderAttributeAscending = ascending
        OrderAttributeString = PaymentPrint_PayOnlyDataAdapter.attributeNames(Me.OrderAttributeName)
      End Sub

      ''' <summary>
      ''' Without a direction the entry sorts ascending.
      ''' </summary>
      Public Sub New(ByVal attributeName As Attribute)
        Me.OrderAttributeName = attributeName
        Me.OrderAttributeAscending = True
        OrderAttributeString = PaymentPrint_PayOnlyDataAdapter.attributeNames(Me.OrderAttributeName)
      End Sub
    End Class

    ''' <summary>
    ''' The typed dataset being filled, set by each Fill overload and written to by executePrivate
    ''' and AddRowGeneralledger.
    ''' </summary>
    Private PaymentPrint_PayOnlySet As PaymentPrint_PayOnlyDataSet
    ''' <summary>
    ''' Handed to GetReadWriteConnection on every fill and count.
    ''' </summary>
    Private daCurrentTransaction As IDbTransaction

    ' Filter support
    Private filterCondition As String
    ''' <summary>
    ''' Result of QueryHelper.AddFilterString for the raw filterCondition, placed verbatim before
    ''' the GUID condition in both WHERE clauses; when Filter was never set it is Nothing, which VB
    ''' concatenation treats as empty.
    ''' </summary>
    Private filterString As String

    ' Extended filter support
    Private filterStringCond As String

    ''' <summary>
    ''' ORDER BY text appended to the row query; the GUID fills rebuild it from Order, so later
    ''' changes to Order take effect on the next fill.
    ''' </summary>
    Private orderString As String
    Private reverseOrderString As String
    Private orderArray As ArrayList

    ' user defined parameters for Fill and FillPage
    Private fillDataParameters() As System.Data.SqlServerCe.SqlCeParameter

    ' our private members and properties
    Private rowGeneralLedger As PaymentPrint_PayOnlyDataSet.GeneralLedgerRow
    ''' <summary>
    ''' Result of the last COUNT(*) query, 0 when the count column is DBNull.
    ''' </summary>
    Private m_RecordCount As Integer
    Private m_GLEntryCreatedBy As Integer
    Private m_GLLocationID As Integer
    Private m_GLID As Integer
    Private m_ClientLastUpdatedBy As Integer
    Private m_GLAmount As Decimal
    Private scmdbuf As String
    Private m_WhereString As String
    Private m_GLTransactionDateTime As DateTime
    ''' <summary>
    ''' Each IsNull flag is passed to the matching Db getter with its value field; executePrivate
    ''' writes DBNull into the row column whenever the flag is True.
    ''' </summary>
    Private m__GLGUIDIsNull As Boolean
    Private m__ClientGUIDIsNull As Boolean
    Private m__GLAmountIsNull As Boolean
    Private m__GLTransactionDateTimeIsNull As Boolean
    Private m__GLPaymentTypeGUIDIsNull As Boolean
    Private m__PaymentTypeIsNull As Boolean
    Private m__GLTransactionNotesIsNull As Boolean
    Private m__GLEntryCreatedByIsNull As Boolean
    Private m__UserFirstnameIsNull As Boolean
    Private m__UserLastNameIsNull As Boolean
    Private m__GLLocationIDIsNull As Boolean
    Private m__GLIDIsNull As Boolean
    Private m__FriendlyClientIDIsNull As Boolean
    Private m__ClientLastUpdatedByIsNull As Boolean
    Private m__PreferredPaymentTypeGUIDIsNull As Boolean
    Private m__LastNameIsNull As Boolean
    Private m__FirstNameIsNull As Boolean
    Private m_GLTransactionNotes As String
    Private m_PaymentType As String
    Private m_UserFirstname As String
    Private m_UserLastName As String
    Private m_FriendlyClientID As String
    Private m_LastName As String
    Private m_FirstName As String
    ''' <summary>
    ''' First name, a space and last name, assigned only when neither part is null; otherwise it
    ''' keeps the empty string Initialize gave it.
    ''' </summary>
    Private m_ClientFirstLastName As String
    ''' <summary>
    ''' GUID bound to the row query's single parameter, set by the GUID fill overloads after
    ''' Initialize has reset it to Guid.Empty.
    ''' </summary>
    Private AV8GLGUID As Guid
    Private m_GLGUID As Guid
    Private m_ClientGUID As Guid
    Private m_GLPaymentTypeGUID As Guid
    Private m_PreferredPaymentTypeGUID As Guid

    ''' <summary>
    ''' Supplies connections and the Db reader helpers used for every column read.
    ''' </summary>
    Private dsDefault As DataStore

    '  our resource managers
    Private resourceManager As System.Resources.ResourceManager
    Private resourceManagerTables As System.Resources.ResourceManager

    Public Property Transaction() As IDbTransaction
      Get
        Return daCurrentTransaction
      End Get
      Set(ByVal Value As IDbTransaction)
        daCurrentTransaction = Value
      End Set
    End Property

    ''' <summary>
    ''' cmGeneralLedgerSelect1 with reader GeneralLedgerSelect1 serves the count query; the Select2
    ''' pair serves the row query.
    ''' </summary>
    Private connDefault As ReadWriteConnection
    Private cmGeneralLedgerSelect1 As ReadWriteCommand
    Private GeneralLedgerSelect1 As IDataReader
    Private cmGeneralLedgerSelect2 As ReadWriteCommand
    Private GeneralLedgerSelect2 As IDataReader

    ''' <summary>
    ''' Holds OrderAttribute items read by GetOrderString; an item of any other type fails the For
    ''' Each conversion there with an InvalidCastException.
    ''' </summary>
    Public Property Order() As ArrayList
      Get
        Return orderArray
      End Get
      Set(ByVal Value As ArrayList)
        orderArray = Value
      End Set
    End Property

    ''' <summary>
    ''' The DataStore gets the SQL CE handler, the configured connection string and the same thread
    ''' slot name that Initialize uses to find an ambient transaction.
    ''' </summary>
    Public Sub New()
      dsDefault = New DataStore(New SqlCeHandler, _
        Configuration.ConnectionString, DeklaritTransaction.TransactionSlotName)

      ' Initialize orderings
      Init_order_Generalledger()

      ' Both strings are recomputed by each GUID fill, so these values only stand until the first
      ' fill.
      orderString = GetOrderString(Order, True)
      reverseOrderString = GetOrderString(Order, False)
    End Sub

    ''' <summary>
    ''' An item whose direction equals AscendingOrder is written plain and any other gets DESC. With
    ''' the default GLGUID-ascending list, True gives " ORDER BY  T1.[GLGUID]" and False gives "
    ''' ORDER BY  T1.[GLGUID] DESC"; an empty list gives an empty string.
    ''' </summary>
    Public Shared Function GetOrderString(ByVal ListOrder As ArrayList, _
      ByVal AscendingOrder As Boolean) As String

      Dim orderString As String = ""
      Dim orderDelim As String = ""
      If ListOrder.Count > 0 Then
        orderDelim = " ORDER BY "
      End If

      Dim orderItem As OrderAttribute
      For Each orderItem In ListOrder
        If orderItem.OrderAttributeAscending = AscendingOrder Then
          orderString = String.Concat(orderString, orderDelim, " ", _
            orderItem.OrderAttributeString)
        Else
          orderString = orderString & orderDelim & " " & orderItem.OrderAttributeString & " DESC"
        End If
        ' From the second item on, entries are joined by a comma, so two items produce ORDER BY a,
        ' b.
        orderDelim = ", "
      Next
      Return orderString
    End Function

    ''' <summary>
    ''' Fixed at Passthrough; the setter discards its value, as the MissingSchemaAction setter does.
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
    ''' A new empty collection on every call, so mappings added to it are not kept.
    ''' </summary>
    Public ReadOnly Property TableMappings() As System.Data.ITableMappingCollection Implements System.Data.IDataAdapter.TableMappings
      Get
        Return New System.Data.Common.DataTableMappingCollection
      End Get
    End Property

    ''' <summary>
    ''' Returns the tables already in dataSet without adding or changing schema; schemaType is not
    ''' consulted.
    ''' </summary>
    Public Overridable Function FillSchema(ByVal dataSet As DataSet, ByVal schemaType As SchemaType) As DataTable() Implements System.Data.IDataAdapter.FillSchema
      Dim AryDt(dataSet.Tables.Count - 1) As DataTable
      dataSet.Tables.CopyTo(AryDt, 0)
      Return AryDt
    End Function

    Public Overridable Function Update(ByVal dataSet As DataSet) As Integer Implements System.Data.IDataAdapter.Update
      'This method is not implemented for a read only data set
      Throw New InvalidOperationException
    End Function

    ''' <summary>
    ''' Creates a one-element array on first call, holding a UniqueIdentifier parameter named GLGUID
    ''' with no value; later calls return that same array, so callers share it.
    ''' </summary>
    Public Overridable Function GetFillParameters() As IDataParameter() Implements System.Data.IDataAdapter.GetFillParameters
      If Me.fillDataParameters Is Nothing Then
        Dim gLGUIDParam As New System.Data.SqlServerCe.SqlCeParameter( _
          "GLGUID", SqlDbType.UniqueIdentifier)
        Me.fillDataParameters = New System.Data.SqlServerCe.SqlCeParameter() {gLGUIDParam}
      End If
      Return Me.fillDataParameters
    End Function

    ''' <summary>
    ''' Every call stores its GUID, creating the parameter array first when needed. Fill(dataSet)
    ''' without a GUID reads the latest stored value back.
    ''' </summary>
    Private Sub SetFillParameters(ByVal gLGUID As Guid)
      If (Me.fillDataParameters Is Nothing) Then
        GetFillParameters()
      End If
      Me.fillDataParameters(0).Value = gLGUID
    End Sub

#Region "Standard Fill Functions"

    ''' <summary>
    ''' Initialize runs before the connection is requested because it may attach the thread's
    ''' ambient transaction. The GUID is kept both as a fill parameter, for the GUID-less overloads,
    ''' and in AV8GLGUID for the query; startRow 0 skips nothing, and maxRows -1 never equals the
    ''' row counter.
    ''' </summary>
    Public Overridable Function Fill(ByVal dataSet As PaymentPrint_PayOnlyDataSet, ByVal gLGUID As System.Guid) As Integer Implements IPaymentPrint_PayOnlyDataAdapter.Fill

      Initialize()
      Try
        Me.connDefault = Me.dsDefault.GetReadWriteConnection(Me.daCurrentTransaction)

        ' Set the PaymentPrint_PayOnlySet variable
        Me.PaymentPrint_PayOnlySet = dataSet

        ' We need to regenerate the parameters in case we change the action query
        Me.SetFillParameters(gLGUID)

        ' Setting key variable values for main select 
        Me.AV8GLGUID = gLGUID

        ' Initialize strings needed for ordering data
        orderString = GetOrderString(Me.Order, True)
        reverseOrderString = GetOrderString(Me.Order, False)

        ' Finally makes the data store get disposed even if the query throws.
        'Execute the fill method for the datareader scenario
        executePrivate(0, -1)
      Finally
        Cleanup()
      End Try
      Return 0

    End Function

    ''' <summary>
    ''' Same steps as the GUID Fill, but startRow rows are skipped first and maxRows goes to the
    ''' copy loop; for example startRow 2 reads past two rows before any is copied.
    ''' </summary>
    Public Overridable Function FillPage(ByVal dataSet As PaymentPrint_PayOnlyDataSet, ByVal gLGUID As System.Guid, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IPaymentPrint_PayOnlyDataAdapter.FillPage

      Initialize()
      Try
        Me.connDefault = Me.dsDefault.GetReadWriteConnection(Me.daCurrentTransaction)

        ' Set the PaymentPrint_PayOnlySet variable
        Me.PaymentPrint_PayOnlySet = dataSet

        ' We need to regenerate the parameters in case we change the action query
        Me.SetFillParameters(gLGUID)

        ' Setting key variable values for main select 
        Me.AV8GLGUID = gLGUID

        ' Initialize strings needed for ordering data
        orderString = GetOrderString(Me.Order, True)
        reverseOrderString = GetOrderString(Me.Order, False)

        'Execute the fill method for the datareader
        executePrivate(startRow, maxRows)
      Finally
        Cleanup()
      End Try
      Return 0

    End Function
    ''' <summary>
    ''' Does not call Initialize, so it uses whatever Transaction and Filter are already set; it
    ''' also stores the GUID for later GUID-less fills.
    ''' </summary>
    Public Overridable Function GetRecordCount(ByVal gLGUID As System.Guid) As Integer Implements IPaymentPrint_PayOnlyDataAdapter.GetRecordCount

      Try
        ' We need to regenerate the parameters in case we change the action query
        Me.SetFillParameters(gLGUID)

        Return Me.GetInternalRecordCount(gLGUID)
      Finally
        Cleanup()
      End Try
    End Function

    ''' <summary>
    ''' The WHERE text, including the Filter text, matches executePrivate's, so the count covers the
    ''' same rows the row query would match.
    ''' </summary>
    Private Function GetInternalRecordCount(ByVal gLGUID As System.Guid) As Integer

      Me.connDefault = Me.dsDefault.GetReadWriteConnection(Me.daCurrentTransaction)
      Dim L_WhereString As String

      L_WhereString = " WHERE " + filterString + "  T1.[GLGUID] = ?"
      Me.scmdbuf = "SELECT COUNT(*) FROM ((([GeneralLedger] T1 INNER JOIN [Client]" & _
        " T2 ON T2.[ClientGUID] = T1.[ClientGUID]) LEFT JOIN [Users] T3 ON T3.[UserID" & _
        "] = T1.[GLEntryCreatedBy]) LEFT JOIN [PaymentTypes] T4 ON T4.[PaymentType" & _
        "GUID] = T1.[GLPaymentTypeGUID])" & L_WhereString & "  "
      Me.cmGeneralLedgerSelect1 = Me.connDefault.GetNewCommand(Me.scmdbuf, False)
      ' A parameter is added only when the new command has none, then bound by position 0.
      If Me.cmGeneralLedgerSelect1.IDbCommand.Parameters.Count = 0 Then
        cmGeneralLedgerSelect1.IDbCommand.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("GLGUID", SqlDbType.UniqueIdentifier))
      End If
      cmGeneralLedgerSelect1.SetParameter(0, gLGUID)
      cmGeneralLedgerSelect1.ErrorMask = cmGeneralLedgerSelect1.ErrorMask Or ErrorMask.IgnoreNoData
      Me.GeneralLedgerSelect1 = cmGeneralLedgerSelect1.FetchData()

      ' COUNT(*) arrives in column 0; a DBNull there yields 0.
      If GeneralLedgerSelect1.IsDBNull(0) Then
        m_RecordCount = 0
      Else
        m_RecordCount = GeneralLedgerSelect1.GetInt32(0)
      End If
      GeneralLedgerSelect1.Close()
      Return m_RecordCount

    End Function

    ''' <summary>
    ''' Another DataSet is filled through a new PaymentPrint_PayOnlyDataSet and merged. The GUID comes
    ''' from earlier stored fill parameters.
    ''' </summary>
    Public Overridable Function Fill(ByVal dataSet As DataSet) As Integer Implements System.Data.IDataAdapter.Fill, IPaymentPrint_PayOnlyDataAdapter.Fill
      ' A typed dataset is filled directly; any other DataSet gets a fresh typed dataset's
      ' contents through Merge, whose default schema handling adds missing tables and columns.
      Me.PaymentPrint_PayOnlySet = TryCast(dataSet, PaymentPrint_PayOnlyDataSet)
      If Not Me.PaymentPrint_PayOnlySet Is Nothing Then
        Return Fill(Me.PaymentPrint_PayOnlySet)
      Else
        Me.PaymentPrint_PayOnlySet = New PaymentPrint_PayOnlyDataSet
        Fill(Me.PaymentPrint_PayOnlySet)
        dataSet.Merge(Me.PaymentPrint_PayOnlySet)
        Return 0
      End If
    End Function

    ''' <summary>
    ''' Paging counterpart of Fill(DataSet), using the GUID stored by an earlier call.
    ''' </summary>
    Public Overridable Function FillPage(ByVal dataSet As DataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IPaymentPrint_PayOnlyDataAdapter.FillPage
      Me.PaymentPrint_PayOnlySet = TryCast(dataSet, PaymentPrint_PayOnlyDataSet)
      If Not Me.PaymentPrint_PayOnlySet Is Nothing Then
        Return FillPage(Me.PaymentPrint_PayOnlySet, startRow, maxRows)
      Else
        Me.PaymentPrint_PayOnlySet = New PaymentPrint_PayOnlyDataSet
        FillPage(Me.PaymentPrint_PayOnlySet, startRow, maxRows)
        dataSet.Merge(Me.PaymentPrint_PayOnlySet)
        Return 0
      End If
    End Function

    ''' <summary>
    ''' The stored parameter value is turned into text and parsed back into a Guid; when no fill
    ''' parameters exist yet, an ArgumentException is thrown instead.
    ''' </summary>
    Public Overridable Function Fill(ByVal dataSet As PaymentPrint_PayOnlyDataSet) As Integer Implements IPaymentPrint_PayOnlyDataAdapter.Fill

      If Not Me.fillDataParameters Is Nothing Then
        Fill(dataSet, New System.Guid(Me.fillDataParameters(0).Value.ToString()))
      Else
        Throw New ArgumentException
      End If
      Return 0
    End Function

    ''' <summary>
    ''' Same GUID recovery as the parameterless Fill, then the GUID-taking FillPage.
    ''' </summary>
    Public Overridable Function FillPage(ByVal dataSet As PaymentPrint_PayOnlyDataSet, _
      ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IPaymentPrint_PayOnlyDataAdapter.FillPage
      If Not Me.fillDataParameters Is Nothing Then
        FillPage(dataSet, New System.Guid(Me.fillDataParameters(0).Value.ToString()), startRow, maxRows)
      Else
        Throw New ArgumentException
      End If
      Return 0
    End Function

    '''''''''''''''''''''' Start SELECT 'all' '''''''''''''''''''''
    Public Sub executePrivate(ByVal startRow As Integer, ByVal maxRows As Integer)


      ' Construct the where filter for the specific fill method
      m_WhereString = " WHERE " + filterString + "  T1.[GLGUID] = ?"

      ' Select-list positions 0 to 16 are the ordinals read below, with 15 and 16 feeding
      ' ClientFirstLastName. The INNER JOIN drops ledger rows without a matching client, while the
      ' LEFT JOINs keep rows lacking a user or payment type, whose columns then come back null.
      Me.scmdbuf = "SELECT T1.[GLGUID], T1.[ClientGUID], T1.[GLAmount], T1.[GLTransactionD" & _
        "ateTime], T1.[GLPaymentTypeGUID], T4.[PaymentType], T1.[GLTransactionNotes], T1.[GLEntry" & _
        "CreatedBy], T3.[UserFirstname], T3.[UserLastName], T1.[GLLocationID], T1.[GLI" & _
        "D], T2.[FriendlyClientID], T2.[ClientLastUpdatedBy] AS ClientLastUpdatedBy, T" & _
        "2.[PreferredPaymentTypeGUID] AS PreferredPaymentTypeGUID, T2.[LastName], T2.[Fi" & _
        "rstName] FROM ((([GeneralLedger] T1 INNER JOIN [Client] T2 ON T2.[ClientGUID] = T1.[Cli" & _
        "entGUID]) LEFT JOIN [Users] T3 ON T3.[UserID] = T1.[GLEntryCreatedBy]) LEFT J" & _
        "OIN [PaymentTypes] T4 ON T4.[PaymentTypeGUID] = T1.[GLPaymentTypeGUID])" & _
        m_WhereString & " " & orderString & "  "
      ' As in the count query, a parameter is added only when the command has none, then bound by
      ' position from AV8GLGUID.
      Me.cmGeneralLedgerSelect2 = Me.connDefault.GetNewCommand(Me.scmdbuf, False)
      If Me.cmGeneralLedgerSelect2.IDbCommand.Parameters.Count = 0 Then
        cmGeneralLedgerSelect2.IDbCommand.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("GLGUID", SqlDbType.UniqueIdentifier))
      End If
      cmGeneralLedgerSelect2.SetParameter(0, AV8GLGUID)
      cmGeneralLedgerSelect2.ErrorMask = cmGeneralLedgerSelect2.ErrorMask Or ErrorMask.IgnoreNoData
      Me.GeneralLedgerSelect2 = cmGeneralLedgerSelect2.FetchData()

      ' Scroll to the start row specified
      While (Me.cmGeneralLedgerSelect2.HasMoreRows AndAlso startRow > 0)
        startRow = startRow - 1
        Me.cmGeneralLedgerSelect2.HasMoreRows = Me.GeneralLedgerSelect2.Read()
      End While

      Dim rowCount As Integer = 0
      ' maxRows 0 copies nothing, since rowCount starts at 0.
      While (Me.cmGeneralLedgerSelect2.HasMoreRows AndAlso rowCount <> maxRows)
        '   set row values, 'Me.rowGeneralLedger" 
        m_GLGUID = dsDefault.Db.GetGuidNE(Me.GeneralLedgerSelect2, 0, _
        Me.m__GLGUIDIsNull)
        m_ClientGUID = dsDefault.Db.GetGuidNE(Me.GeneralLedgerSelect2, 1, _
        Me.m__ClientGUIDIsNull)
        m_GLAmount = dsDefault.Db.GetDecimal(Me.GeneralLedgerSelect2, 2, _
        Me.m__GLAmountIsNull)
        m_GLTransactionDateTime = dsDefault.Db.GetDateTimeNE(Me.GeneralLedgerSelect2, 3, _
        Me.m__GLTransactionDateTimeIsNull)
        m_GLPaymentTypeGUID = dsDefault.Db.GetGuid(Me.GeneralLedgerSelect2, 4, _
        Me.m__GLPaymentTypeGUIDIsNull)
        m_PaymentType = dsDefault.Db.GetString(Me.GeneralLedgerSelect2, 5, _
        Me.m__PaymentTypeIsNull)
        m_GLTransactionNotes = dsDefault.Db.GetStringNE(Me.GeneralLedgerSelect2, 6, _
        Me.m__GLTransactionNotesIsNull)
        m_GLEntryCreatedBy = dsDefault.Db.GetInt32(Me.GeneralLedgerSelect2, 7, _
        Me.m__GLEntryCreatedByIsNull)
        m_UserFirstname = dsDefault.Db.GetString(Me.GeneralLedgerSelect2, 8, _
        Me.m__UserFirstnameIsNull)
        m_UserLastName = dsDefault.Db.GetString(Me.GeneralLedgerSelect2, 9, _
        Me.m__UserLastNameIsNull)
        m_GLLocationID = dsDefault.Db.GetInt32(Me.GeneralLedgerSelect2, 10, _
        Me.m__GLLocationIDIsNull)
        m_GLID = dsDefault.Db.GetInt32(Me.GeneralLedgerSelect2, 11, _
        Me.m__GLIDIsNull)
        m_FriendlyClientID = dsDefault.Db.GetString(Me.GeneralLedgerSelect2, 12, _
        Me.m__FriendlyClientIDIsNull)

        m_ClientLastUpdatedBy = dsDefault.Db.GetInt32(Me.GeneralLedgerSelect2, 13, _
        Me.m__ClientLastUpdatedByIsNull)
        m_PreferredPaymentTypeGUID = dsDefault.Db.GetGuid(Me.GeneralLedgerSelect2, 14, _
        Me.m__PreferredPaymentTypeGUIDIsNull)
        ' Trailing spaces are trimmed so that a padded first or last name leaves no gap inside the
        ' joined client name.
        Me.m_LastName = dsDefault.Db.GetString(Me.GeneralLedgerSelect2, 15, _
        Me.m__LastNameIsNull).TrimEnd(" "c)
        Me.m_FirstName = dsDefault.Db.GetString(Me.GeneralLedgerSelect2, 16, _
        Me.m__FirstNameIsNull).TrimEnd(" "c)

        m_FriendlyClientID = dsDefault.Db.GetString(Me.GeneralLedgerSelect2, 12, _
        Me.m__FriendlyClientIDIsNull)

        m_ClientLastUpdatedBy = dsDefault.Db.GetInt32(Me.GeneralLedgerSelect2, 13, _
        Me.m__ClientLastUpdatedByIsNull)
        m_PreferredPaymentTypeGUID = dsDefault.Db.GetGuid(Me.GeneralLedgerSelect2, 14, _
        Me.m__PreferredPaymentTypeGUIDIsNull)
        Me.m_LastName = dsDefault.Db.GetString(Me.GeneralLedgerSelect2, 15, _
        Me.m__LastNameIsNull).TrimEnd(" "c)
        Me.m_FirstName = dsDefault.Db.GetString(Me.GeneralLedgerSelect2, 16, _
        Me.m__FirstNameIsNull).TrimEnd(" "c)

        m_UserFirstname = dsDefault.Db.GetString(Me.GeneralLedgerSelect2, 8, _
        Me.m__UserFirstnameIsNull)
        m_UserLastName = dsDefault.Db.GetString(Me.GeneralLedgerSelect2, 9, _
        Me.m__UserLastNameIsNull)
        m_PaymentType = dsDefault.Db.GetString(Me.GeneralLedgerSelect2, 5, _
        Me.m__PaymentTypeIsNull)

        ' Or evaluates both flags; the name is built only when both parts are present, e.g. Ann
        ' and Lee give Ann Lee.
        If Not (Me.m__FirstNameIsNull Or Me.m__LastNameIsNull) Then
          Me.m_ClientFirstLastName = (Me.m_FirstName + " " + Me.m_LastName)
        End If

        ' Columns are set by name; IIf evaluates both branches but returns DBNull whenever the
        ' flag is set, while ClientFirstLastName is assigned without a null choice.
        Me.rowGeneralLedger = Me.PaymentPrint_PayOnlySet.GeneralLedger.NewGeneralLedgerRow
        Me.rowGeneralLedger("GLGUID") = IIf(Me.m__GLGUIDIsNull, Convert.DBNull, Me.m_GLGUID)
        Me.rowGeneralLedger("ClientGUID") = IIf(Me.m__ClientGUIDIsNull, Convert.DBNull, Me.m_ClientGUID)
        Me.rowGeneralLedger.ClientFirstLastName = m_ClientFirstLastName
        Me.rowGeneralLedger("GLAmount") = IIf(Me.m__GLAmountIsNull, Convert.DBNull, Me.m_GLAmount)
        Me.rowGeneralLedger("GLTransactionDateTime") = IIf(Me.m__GLTransactionDateTimeIsNull, Convert.DBNull, Me.m_GLTransactionDateTime)
        Me.rowGeneralLedger("GLPaymentTypeGUID") = IIf(Me.m__GLPaymentTypeGUIDIsNull, Convert.DBNull, Me.m_GLPaymentTypeGUID)
        Me.rowGeneralLedger("PaymentType") = IIf(Me.m__PaymentTypeIsNull, Convert.DBNull, Me.m_PaymentType)
        Me.rowGeneralLedger("GLTransactionNotes") = IIf(Me.m__GLTransactionNotesIsNull, Convert.DBNull, Me.m_GLTransactionNotes)
        Me.rowGeneralLedger("GLEntryCreatedBy") = IIf(Me.m__GLEntryCreatedByIsNull, Convert.DBNull, Me.m_GLEntryCreatedBy)
        Me.rowGeneralLedger("UserFirstname") = IIf(Me.m__UserFirstnameIsNull, Convert.DBNull, Me.m_UserFirstname)
        Me.rowGeneralLedger("UserLastName") = IIf(Me.m__UserLastNameIsNull, Convert.DBNull, Me.m_UserLastName)
        Me.rowGeneralLedger("GLLocationID") = IIf(Me.m__GLLocationIDIsNull, Convert.DBNull, Me.m_GLLocationID)
        Me.rowGeneralLedger("GLID") = IIf(Me.m__GLIDIsNull, Convert.DBNull, Me.m_GLID)
        Me.rowGeneralLedger("FriendlyClientID") = IIf(Me.m__FriendlyClientIDIsNull, Convert.DBNull, Me.m_FriendlyClientID)
        Me.AddRowGeneralledger()
        rowCount = rowCount + 1
        Exit While

      End While
      ' The reader is closed before the DataStore is disposed.
      Me.GeneralLedgerSelect2.Close()
      Me.Cleanup()

    End Sub

#End Region

    ''' <summary>
    ''' Disposes the DataStore that supplied the connection.
    ''' </summary>
    Protected Sub Cleanup()
      Me.dsDefault.Dispose()
    End Sub

    ' set key value in each added row
    Private Sub AddRowGeneralledger()
      ' AcceptChanges right after adding marks the row Unchanged, so a filled dataset reports no
      ' pending inserts.
      Me.PaymentPrint_PayOnlySet.GeneralLedger.AddGeneralLedgerRow(Me.rowGeneralLedger)
      Me.rowGeneralLedger.AcceptChanges()
    End Sub

    ''' <summary>
    ''' The getter returns the raw condition, while the setter also derives filterString; the
    ''' derived text reaches SQL only on the next fill or count.
    ''' </summary>
    Public Property Filter() As String Implements IPaymentPrint_PayOnlyDataAdapter.Filter
      Get
        Return filterCondition
      End Get
      Set(ByVal Value As String)
        filterCondition = Value
        filterString = QueryHelper.AddFilterString(filterCondition)
      End Set
    End Property

    ''' <summary>
    ''' Default order is GLGUID ascending only.
    ''' </summary>
    Private Sub Init_order_Generalledger()
      Order = New ArrayList

      ' Orderable columns:
      Order.Add(New PaymentPrint_PayOnlyDataAdapter.OrderAttribute _
      (PaymentPrint_PayOnlyDataAdapter.Attribute.GLGUID, True))

    End Sub

    ''' <summary>
    ''' Returns the alias-qualified column for an attribute, e.g. UserLastName gives
    ''' T3.[UserLastName], matching the aliases the queries use.
    ''' </summary>
    Public Shared Function GetAttributeName(ByVal attribute As Attribute) As String
      Return attributeNames(attribute)
    End Function

    ' our initializer
    Private Sub Initialize()
      ' Both resource managers are set again on every fill; the table manager reads the Tables
      ' resources of the executing assembly.
      Me.resourceManager = Deklarit.Utils.ResourceManager.Instance
      Me.resourceManagerTables = New System.Resources.ResourceManager("Tables", _
        System.Reflection.Assembly.GetExecutingAssembly)
      ' All key and row fields are reset, so values read by a previous fill do not carry into this
      ' one.
      AV8GLGUID = Guid.Empty
      Me.scmdbuf = ""
      Me.m_WhereString = ""
      Me.m_RecordCount = 0
      Me.m__GLGUIDIsNull = False
      Me.m_GLGUID = Guid.Empty
      Me.m__ClientGUIDIsNull = False
      Me.m_ClientGUID = Guid.Empty
      Me.m__GLAmountIsNull = False
      Me.m_GLAmount = Nothing
      Me.m__GLTransactionDateTimeIsNull = False
      Me.m_GLTransactionDateTime = Nothing
      Me.m__GLPaymentTypeGUIDIsNull = False
      Me.m_GLPaymentTypeGUID = Guid.Empty
      Me.m__PaymentTypeIsNull = False
      Me.m_PaymentType = ""
      Me.m__GLTransactionNotesIsNull = False
      Me.m_GLTransactionNotes = ""
      Me.m__GLEntryCreatedByIsNull = False
      Me.m_GLEntryCreatedBy = Nothing
      Me.m__UserFirstnameIsNull = False
      Me.m_UserFirstname = ""
      Me.m__UserLastNameIsNull = False
      Me.m_UserLastName = ""
      Me.m__GLLocationIDIsNull = False
      Me.m_GLLocationID = Nothing
      Me.m__GLIDIsNull = False
      Me.m_GLID = Nothing
      Me.m__FriendlyClientIDIsNull = False
      Me.m_FriendlyClientID = ""
      Me.m__ClientLastUpdatedByIsNull = False
      Me.m_ClientLastUpdatedBy = Nothing
      Me.m__PreferredPaymentTypeGUIDIsNull = False
      Me.m_PreferredPaymentTypeGUID = Guid.Empty
      Me.m__LastNameIsNull = False
      Me.m_LastName = ""
      Me.m__FirstNameIsNull = False
      Me.m_FirstName = ""
      Me.m_ClientFirstLastName = ""

      ' We do not automatically open and close connections or begin and end transactions.

      ' Otherwise we need to check to see if we are running inside the context of an
      ' existing transaction.  The thread variable _DeklaritTransactionState indicates
      ' whether our db adapters should run in stand-alone or transactional mode.
      ' If the adapter is run in a transactional mode, then the creator of the adapter
      ' (typically, the containing Biz object) should control the transaction boundaries.
      If (Me.Transaction Is Nothing) Then
        ' The ambient transaction from the named thread data slot is used only when no Transaction
        ' was set; an explicit one takes precedence, and an empty slot leaves it Nothing.
        Me.Transaction = CType( _
         Threading.Thread.GetData( _
         System.Threading.Thread.GetNamedDataSlot(DeklaritTransaction.TransactionSlotName)), _
         IDbTransaction)
      End If
    End Sub

  End Class

End Namespace
#End If
