' Loads saleable items, each joined to its account's name, from SQL Server into the Items table of
' a dpAccountItemsDataSet, either in full or one page at a time, and never writes back. The
' DataSet-typed Fill and FillPage route to the typed overloads. Those reset working fields in
' Initialize, open a connection through the DataStore, rebuild the ORDER BY text from the Order
' list and hand off to executePrivate, which builds the SELECT, copies each reader row into a new
' ItemsRow and disposes the store. The Filter text and Order list are set beforehand and are read
' on every fill, and GetRecordCount runs the same WHERE clause as a COUNT query. The command,
' reader, SQL buffer and per-column value fields are instance state shared by these steps and
' refreshed on each call.
Imports System.Data.Common
Imports mpbf.deklaritsqlutils
Imports vellaLix.deklaritsqllib.Utils
Imports vellaLix.Resources
Imports System.Data.Sql
Imports System.Reflection
Imports Deklarit.Data
Imports Deklarit.Utils
Imports System.Resources
Imports System.Threading
Imports vellaLix.MPBF.deklaritsqllib
Imports vellaLix.MPBF.Library

Namespace MPBF.SQL


    ''' <summary>
    ''' DataAdapter for Items attributes.
    ''' </summary>
    Public Class dpAccountItemsDataAdapter
        Implements IDataAdapter, IdpAccountItemsDataAdapter

        ''' <summary>
        ''' The dataset being filled; each Fill or FillPage replaces it, and rows are added to its
        ''' Items table without clearing existing ones.
        ''' </summary>
        Private dpAccountItemsSet As dpAccountItemsDataSet
        ''' <summary>
        ''' Transaction handed to the data store when a connection is opened; Initialize takes it
        ''' from the thread's transaction slot when nothing has been set.
        ''' </summary>
        Private daCurrentTransaction As IDbTransaction

        ''' <summary>
        ''' Starts with an empty Order list, so both order strings come out empty until sort
        ''' attributes are added.
        ''' </summary>
        Sub New()
            Me.Init_order_Items()
            orderString = GetOrderString(Me.Order, True)
            reverseOrderString = GetOrderString(Me.Order, False)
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
        ''' filterCondition keeps the caller's Filter text as given, while filterString keeps the
        ''' processed form that is spliced into every WHERE clause.
        ''' </summary>
        Private filterCondition As String
        Private filterString As String
        Private filterStringCond As String
        Private orderString As String
        Private reverseOrderString As String
        Private orderArray As ArrayList
        Private fillDataParameters As DbParameter()

        ''' <summary>
        ''' Get or set the Order array.
        ''' </summary>
        ''' <value>The Order array containing dpAccountItemsDataAdapter.OrderAttribute members.</value>
        Public Property Order() As ArrayList

            Get
                Return Me.orderArray
            End Get
            Set(ByVal Value As ArrayList)
                Me.orderArray = Value
            End Set
        End Property

        ''' <summary>
        ''' Builds an ORDER BY clause from OrderAttribute entries in list order, and an empty list
        ''' yields an empty string. A column whose ascending flag equals AscendingOrder is emitted
        ''' bare and any other gets DESC, so passing False flips every direction. Example with
        ''' ItemCode ascending and ItemSellPrice descending: True gives " ORDER BY  TM1.[ItemCode],
        ''' TM1.[ItemSellPrice] DESC", False gives " ORDER BY  TM1.[ItemCode] DESC,
        ''' TM1.[ItemSellPrice]".
        ''' </summary>
        Public Shared Function GetOrderString(ByVal ListOrder As ArrayList, ByVal AscendingOrder As Boolean) As String
            Dim OrderAttributeItem As OrderAttribute

            Dim sOrderString As String = ""
            Dim Separator As String = ""

            If ListOrder.Count > 0 Then
                Separator = " ORDER BY "
            End If

            ' Get an enumerator.
            Dim myEnumerator As System.Collections.IEnumerator = ListOrder.GetEnumerator()

            ' Loop through the array until the enumerator
            ' reaches the end.
            While (myEnumerator.MoveNext())

                ' Any list entry that is not an OrderAttribute makes this cast throw.
                OrderAttributeItem = CType(myEnumerator.Current, OrderAttribute)

                If OrderAttributeItem.OrderAttributeAscending = AscendingOrder Then
                    sOrderString = sOrderString & Separator & " " & OrderAttributeItem.OrderAttributeString
                Else
                    sOrderString = sOrderString & Separator & " " & OrderAttributeItem.OrderAttributeString & " DESC"
                End If

                ' After the first column the separator becomes a comma, so ORDER BY appears only
                ' once.
                Separator = ", "

            End While

            Return sOrderString

        End Function

        ''' <summary>
        ''' Assignments are discarded; the getter always reports Passthrough.
        ''' </summary>
        Public Property MissingMappingAction() As System.Data.MissingMappingAction Implements IDataAdapter.MissingMappingAction
            Get
                Return System.Data.MissingMappingAction.Passthrough
            End Get
            Set(ByVal Value As System.Data.MissingMappingAction)
            End Set
        End Property

        ''' <summary>
        ''' Assignments are discarded; the getter always reports Ignore.
        ''' </summary>
        Public Property MissingSchemaAction() As System.Data.MissingSchemaAction Implements IDataAdapter.MissingSchemaAction
            Get
                Return System.Data.MissingSchemaAction.Ignore
            End Get

            Set(ByVal Value As System.Data.MissingSchemaAction)
            End Set
        End Property

        ''' <summary>
        ''' A new, empty collection is built on each read, so mappings added to it are not kept and
        ''' the fills never consult them.
        ''' </summary>
        Public ReadOnly Property TableMappings() As System.Data.ITableMappingCollection Implements IDataAdapter.TableMappings
            Get
                Dim mappings As New DataTableMappingCollection

                Return mappings
            End Get
        End Property

#Region " IDataAdapter Interface Implementation"

        ''' <summary>
        ''' Makes no schema changes and ignores schemaType; it only returns the tables the dataset
        ''' already holds, as an array.
        ''' </summary>
        Public Function FillSchema(ByVal dataSet As DataSet, ByVal schemaType As SchemaType) As DataTable() Implements IDataAdapter.FillSchema
            Dim tables(dataSet.Tables.Count - 1) As DataTable
            dataSet.Tables.CopyTo(tables, 0)
            Return tables
        End Function

        ''' <summary>
        ''' The adapter only reads, so every call throws.
        ''' </summary>
        Public Function Update(ByVal dataSet As DataSet) As Integer Implements IDataAdapter.Update

            Throw New InvalidOperationException

        End Function

        ''' <summary>
        ''' Returns an empty parameter array, created on the first call and reused afterwards; the
        ''' queries built here carry no parameters.
        ''' </summary>
        Public Function GetFillParameters() As IDataParameter() Implements IDataAdapter.GetFillParameters
            If fillDataParameters Is Nothing Then
                Dim dbFactory As DbProviderFactory = DbProviderFactories.GetFactory("System.Data.SqlClient")
                fillDataParameters = New DbParameter(-1) {}
            End If

            Return fillDataParameters
        End Function

        ''' <summary>
        ''' A typed dataset is filled directly. Any other dataset gets a fresh dpAccountItemsDataSet
        ''' that is filled and then merged in, so the caller's tables receive the Items rows through
        ''' Merge. Both paths return 0 rather than a row count.
        ''' </summary>
        Public Overridable Function Fill(ByVal dataSet As DataSet) As Integer
            If dataSet Is Nothing Then
                Throw New ArgumentNullException("dataSet")
            End If
            dpAccountItemsSet = TryCast(dataSet, dpAccountItemsDataSet)
            If Not (dpAccountItemsSet Is Nothing) Then
                ' Because dpAccountItemsSet is typed, this binds to the dpAccountItemsDataSet
                ' overload instead of calling this method again.
                Return Me.Fill(dpAccountItemsSet)
            Else
                dpAccountItemsSet = New dpAccountItemsDataSet
                Me.Fill(dpAccountItemsSet)
                dataSet.Merge(dpAccountItemsSet)

                Return 0
            End If

        End Function

        ''' <summary>
        ''' Both interface Fill members forward to the same overridable Fill, so callers through
        ''' either interface get identical routing and merging.
        ''' </summary>
        Private Function IDataAdapter_Fill(ByVal dataSet As DataSet) As Integer Implements IDataAdapter.Fill
            Return Fill(dataSet)
        End Function

        Private Function IdpAccountItemsDataAdapter_Fill(ByVal dataSet As DataSet) As Integer Implements IdpAccountItemsDataAdapter.Fill
            Return Fill(dataSet)
        End Function

#End Region


        ''' <summary>
        ''' Same routing as Fill, for one page: a typed dataset goes straight to the typed FillPage,
        ''' any other gets a fresh typed set merged into it, and 0 is returned either way.
        ''' </summary>
        Public Function FillPage(ByVal dataSet As DataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IdpAccountItemsDataAdapter.FillPage

            If dataSet Is Nothing Then
                Throw New ArgumentNullException("dataSet")
            End If
            dpAccountItemsSet = TryCast(dataSet, dpAccountItemsDataSet)
            If Not (dpAccountItemsSet Is Nothing) Then
                Return Me.FillPage(dpAccountItemsSet, startRow, maxRows)
            Else
                dpAccountItemsSet = New dpAccountItemsDataSet
                Me.FillPage(dpAccountItemsSet, startRow, maxRows)
                dataSet.Merge(dpAccountItemsSet)

                Return 0
            End If

        End Function

        ''' <summary>
        ''' Fills the whole table: a maxRows of -1 tells executePrivate to add no TOP and to read
        ''' until the reader runs out. The Finally disposes the data store even when the query
        ''' throws.
        ''' </summary>
        Public Function Fill(ByVal dataSet As dpAccountItemsDataSet) As Integer Implements IdpAccountItemsDataAdapter.Fill

            ' Initialize has to run before the connection is opened, because it is what picks up
            ' the thread's transaction.
            Me.Initialize()

            Try
                connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

                Me.dpAccountItemsSet = dataSet
                Me.rowItems = Me.dpAccountItemsSet.Items.NewItemsRow

                ' Rebuilt on every fill so that entries added to the Order list after construction
                ' take effect.
                orderString = GetOrderString(Me.Order, True)
                reverseOrderString = GetOrderString(Me.Order, False)

                Me.executePrivate(0, -1)
            Finally
                Me.Cleanup()
            End Try

            Return 0

        End Function

        ''' <summary>
        ''' startRow is the number of rows to skip and maxRows the page size, both counted in the
        ''' current Order.
        ''' </summary>
        Public Function FillPage(ByVal dataSet As dpAccountItemsDataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IdpAccountItemsDataAdapter.FillPage

            Me.Initialize()

            Try
                connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

                Me.dpAccountItemsSet = dataSet
                Me.rowItems = Me.dpAccountItemsSet.Items.NewItemsRow

                orderString = GetOrderString(Me.Order, True)
                reverseOrderString = GetOrderString(Me.Order, False)

                Me.executePrivate(startRow, maxRows)
            Finally
                Me.Cleanup()
            End Try

            Return 0

        End Function

        ''' <summary>
        ''' Counts rows matching the current Filter plus the saleable condition. Unlike the fills it
        ''' does not call Initialize, so it uses only a transaction already set on this adapter.
        ''' </summary>
        Public Function GetRecordCount() As Integer Implements IdpAccountItemsDataAdapter.GetRecordCount

            Dim iReturnCount As Integer

            Try
                iReturnCount = Me.GetInternalRecordCount
            Finally
                Me.Cleanup()
            End Try

            Return iReturnCount

        End Function

        Private Function GetInternalRecordCount() As Integer
            Me.connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
            ' The filter text sits directly before the saleable condition, so with no Filter set
            ' the clause is just the IsSaleable test, and text from QueryHelper.AddFilterString
            ' has to join onto it.
            Dim sFilter As String = " WHERE " + filterString + "  TM1.[IsSaleable] = 1"
            scmdbuf = "SELECT COUNT(*) FROM ([Items] TM1 LEFT JOIN [Account] T2 ON T2.[AccountGUID] = TM1.[AccountGUID])" + _
                      sFilter + "  "
            Me.cmItemsSelect1 = Me.connDefault.GetCommand(scmdbuf, False)
            ' Lets DB nulls be read without the command raising a mapping error.
            Me.cmItemsSelect1.ErrorMask = Me.cmItemsSelect1.ErrorMask Or ErrorMask.DS_CMD_TOLERATE_ERR_CANNOT_MAP_DBNULL_TO_TARGET
            Me.ItemsSelect1 = Me.cmItemsSelect1.FetchData()
            ' A null count is reported as 0; the value is also kept in m_RecordCount.
            If (Me.ItemsSelect1.IsDBNull(0)) Then
                m_RecordCount = 0
            Else
                m_RecordCount = Me.ItemsSelect1.GetInt32(0)
            End If
            Me.ItemsSelect1.Close()
            Return m_RecordCount

        End Function


        ''' <summary>
        ''' Builds and runs one of three queries. A maxRows below 0 reads everything, a startRow of
        ''' 0 uses a plain TOP maxRows, and any other startRow uses nested subqueries to skip rows.
        ''' Each reader row is copied into a new ItemsRow, at most maxRows of them.
        ''' </summary>
        Sub executePrivate(ByVal startRow As Integer, ByVal maxRows As Integer)

            m_WhereString = " WHERE " + filterString + "  TM1.[IsSaleable] = 1"
            If (maxRows >= 0) Then
                ' For a nonzero startRow the skip is done without OFFSET. The innermost subquery
                ' takes the first startRow ItemGUIDs in order, the middle one takes the next
                ' maxRows ItemGUIDs not among them, and the outer query fetches and sorts those
                ' rows. For startRow 20 and maxRows 10 it returns rows 21 to 30. With an empty
                ' Order list no ORDER BY is emitted, so which rows land on each page is not fixed
                ' by the query.
                If (startRow = 0) Then
                    scmdbuf = "SELECT TOP " + maxRows.ToString() + "  TM1.[AccountGUID], T2.[AccountName], TM1.[ItemGUID], TM1.[ItemCode], TM1.[ItemDescription], TM1.[ItemLongDescription], TM1.[ItemSellPrice], TM1.[GSTApplicable], TM1.[IsConsultationType], TM1.[IsSaleable], TM1.[SellPriceIncludesGST]" + _
                    " FROM ([Items] TM1 LEFT JOIN [Account] T2 ON T2.[AccountGUID] = TM1.[AccountGUID])" + _
                    m_WhereString + "" + _
                    orderString + ""
                Else
                    ' m_WhereString always holds the saleable condition, so this test is false and
                    ' the separator comes out as " AND ".
                    If m_WhereString.TrimEnd(" "c) = "".TrimEnd(" "c) Then
                        sWhereSep = " WHERE "
                    Else
                        sWhereSep = " AND "
                    End If
                    Dim iTotalRows As Integer
                    ' Runs the count query on the same connection first, to learn how many rows
                    ' remain past startRow.
                    iTotalRows = GetInternalRecordCount()
                    ' Rows actually available on this page: the smaller of maxRows and what
                    ' remains after startRow, never below 0. Example: with 25 matching rows,
                    ' startRow 20 and maxRows 10 give 5, and startRow 30 gives 0. It only decides
                    ' whether to query at all; the SQL still asks for TOP maxRows.
                    m_TopRowCount = CInt(IIf(iTotalRows >= (startRow + maxRows), maxRows, IIf(iTotalRows >= startRow, iTotalRows - startRow, 0)))
                    ' With nothing left, the page query is skipped; the calling FillPage's Finally
                    ' still disposes the store.
                    If (m_TopRowCount = 0) Then
                        Return
                    End If

                    ' Paging
                    scmdbuf = "SELECT TM1.[AccountGUID], T2.[AccountName], TM1.[ItemGUID], TM1.[ItemCode], TM1.[ItemDescription], TM1.[ItemLongDescription], TM1.[ItemSellPrice], TM1.[GSTApplicable], TM1.[IsConsultationType], TM1.[IsSaleable], TM1.[SellPriceIncludesGST]" + _
                    " FROM ([Items] TM1 LEFT JOIN [Account] T2 ON T2.[AccountGUID] = TM1.[AccountGUID])" + _
                    " WHERE " + _
                    "TM1.[ItemGUID] IN ( SELECT TOP " + maxRows.ToString() + " TM1.[ItemGUID] " & _
                    " FROM ([Items] TM1 LEFT JOIN [Account] T2 ON T2.[AccountGUID] = TM1.[AccountGUID])" + _
                    m_WhereString + "" + _
                    sWhereSep + "TM1.[ItemGUID] NOT IN ( SELECT TOP " + startRow.ToString() + " TM1.[ItemGUID] " & _
                    " FROM ([Items] TM1 LEFT JOIN [Account] T2 ON T2.[AccountGUID] = TM1.[AccountGUID])" + _
                    m_WhereString + "" + _
                    orderString + ")" + _
                    orderString + ")" + _
                    orderString + ""
                End If
            Else
                ' No TOP here; the read loop below decides when to stop.
                scmdbuf = "SELECT TM1.[AccountGUID], T2.[AccountName], TM1.[ItemGUID], TM1.[ItemCode], TM1.[ItemDescription], TM1.[ItemLongDescription], TM1.[ItemSellPrice], TM1.[GSTApplicable], TM1.[IsConsultationType], TM1.[IsSaleable], TM1.[SellPriceIncludesGST]" + _
                    " FROM ([Items] TM1 LEFT JOIN [Account] T2 ON T2.[AccountGUID] = TM1.[AccountGUID])" + _
                    m_WhereString + "" + _
                    orderString + " "
            End If

            Me.cmItemsSelect2 = Me.connDefault.GetCommand(scmdbuf, False)
            Me.cmItemsSelect2.ErrorMask = Me.cmItemsSelect2.ErrorMask Or ErrorMask.DS_CMD_TOLERATE_ERR_CANNOT_MAP_DBNULL_TO_TARGET
            Me.ItemsSelect2 = Me.cmItemsSelect2.FetchData()
            Dim I As Integer = 0

            ' A maxRows of -1 can never equal I, so a full fill reads until HasMoreRows is false;
            ' otherwise at most maxRows rows are added.
            Do While (Me.cmItemsSelect2.HasMoreRows AndAlso I <> maxRows)

                ' Ordinals 0 to 10 follow the SELECT column order, which is also the order of
                ' attributeNames and the Attribute enum. Each getter also sets the matching IsNull
                ' field.
                Me.m_AccountGUID = dsDefault.Db.GetGuidNE(Me.ItemsSelect2, 0, Me.m__AccountGUIDIsNull)
                Me.m_AccountName = dsDefault.Db.GetString(Me.ItemsSelect2, 1, Me.m__AccountNameIsNull)
                Me.m_ItemGUID = dsDefault.Db.GetGuidNE(Me.ItemsSelect2, 2, Me.m__ItemGUIDIsNull)
                Me.m_ItemCode = dsDefault.Db.GetStringNE(Me.ItemsSelect2, 3, Me.m__ItemCodeIsNull)
                Me.m_ItemDescription = dsDefault.Db.GetStringNE(Me.ItemsSelect2, 4, Me.m__ItemDescriptionIsNull)
                Me.m_ItemLongDescription = dsDefault.Db.GetString(Me.ItemsSelect2, 5, Me.m__ItemLongDescriptionIsNull)
                Me.m_ItemSellPrice = dsDefault.Db.GetDecimal(Me.ItemsSelect2, 6, Me.m__ItemSellPriceIsNull)
                Me.m_GSTApplicable = dsDefault.Db.GetBoolean(Me.ItemsSelect2, 7, Me.m__GSTApplicableIsNull)
                Me.m_IsConsultationType = dsDefault.Db.GetBoolean(Me.ItemsSelect2, 8, Me.m__IsConsultationTypeIsNull)
                Me.m_IsSaleable = dsDefault.Db.GetBoolean(Me.ItemsSelect2, 9, Me.m__IsSaleableIsNull)
                Me.m_SellPriceIncludesGST = dsDefault.Db.GetBoolean(Me.ItemsSelect2, 10, Me.m__SellPriceIncludesGSTIsNull)
                Me.m_AccountName = dsDefault.Db.GetString(Me.ItemsSelect2, 1, Me.m__AccountNameIsNull)
                ' A new row for each record; the row created by the fill before executePrivate is
                ' replaced here.
                Me.rowItems = Me.dpAccountItemsSet.Items.NewItemsRow
                ' Null columns are stored as DBNull rather than the default value the getter left
                ' in the field.
                Me.rowItems("AccountGUID") = IIf(Me.m__AccountGUIDIsNull, System.Convert.DBNull, Me.m_AccountGUID)
                Me.rowItems("AccountName") = IIf(Me.m__AccountNameIsNull, System.Convert.DBNull, Me.m_AccountName)
                Me.rowItems("ItemGUID") = IIf(Me.m__ItemGUIDIsNull, System.Convert.DBNull, Me.m_ItemGUID)
                Me.rowItems("ItemCode") = IIf(Me.m__ItemCodeIsNull, System.Convert.DBNull, Me.m_ItemCode)
                Me.rowItems("ItemDescription") = IIf(Me.m__ItemDescriptionIsNull, System.Convert.DBNull, Me.m_ItemDescription)
                Me.rowItems("ItemLongDescription") = IIf(Me.m__ItemLongDescriptionIsNull, System.Convert.DBNull, Me.m_ItemLongDescription)
                Me.rowItems("ItemSellPrice") = IIf(Me.m__ItemSellPriceIsNull, System.Convert.DBNull, Me.m_ItemSellPrice)
                Me.rowItems("GSTApplicable") = IIf(Me.m__GSTApplicableIsNull, System.Convert.DBNull, Me.m_GSTApplicable)
                Me.rowItems("IsConsultationType") = IIf(Me.m__IsConsultationTypeIsNull, System.Convert.DBNull, Me.m_IsConsultationType)
                Me.rowItems("IsSaleable") = IIf(Me.m__IsSaleableIsNull, System.Convert.DBNull, Me.m_IsSaleable)
                Me.rowItems("SellPriceIncludesGST") = IIf(Me.m__SellPriceIncludesGSTIsNull, System.Convert.DBNull, Me.m_SellPriceIncludesGST)

                Me.AddRowItems()
                I += 1
                ' Advancing the reader refreshes HasMoreRows, which ends the loop once no rows
                ' remain.
                Me.cmItemsSelect2.HasMoreRows = Me.ItemsSelect2.Read

            Loop

            Me.ItemsSelect2.Close()
            ' The store is disposed here and again by the calling fill's Finally.
            Me.Cleanup()
        End Sub

        ''' <summary>
        ''' Disposes the DataStore created with this instance; the fills and GetRecordCount call it
        ''' on the way out.
        ''' </summary>
        Protected Overloads Sub Cleanup()

            dsDefault.Dispose()

        End Sub

        Private Sub AddRowItems()

            ' AcceptChanges marks each row Unchanged, so loaded rows do not show up as pending
            ' inserts.
            Me.dpAccountItemsSet.Items.AddItemsRow(Me.rowItems)
            Me.rowItems.AcceptChanges()

        End Sub

        ''' <summary>
        ''' Get or set the Filter string.
        ''' </summary>
        ''' <value>The condition string.</value>
        Public Property Filter() As String Implements IdpAccountItemsDataAdapter.Filter
            Get
                Return Me.filterCondition
            End Get
            Set(ByVal Value As String)
                Me.filterCondition = Value
                ' Queries use only the processed text, so a new Filter value takes effect on the
                ' next fill or count.
                Me.filterString = QueryHelper.AddFilterString(Me.filterCondition)
            End Set
        End Property

        Private Sub Init_order_Items()
            Me.Order = New ArrayList
        End Sub

        ''' <summary>
        ''' Indexed by Attribute enum value, so its order must match the enum; GetAttributeName and
        ''' OrderAttribute both depend on that.
        ''' </summary>
        Private Shared attributeNames() As String = {"TM1.[AccountGUID]", "T2.[AccountName]", "TM1.[ItemGUID]", "TM1.[ItemCode]", "TM1.[ItemDescription]", "TM1.[ItemLongDescription]", "TM1.[ItemSellPrice]", "TM1.[GSTApplicable]", "TM1.[IsConsultationType]", "TM1.[IsSaleable]", "TM1.[SellPriceIncludesGST]"}

        ''' <summary>
        ''' An Attribute value outside the enum range throws IndexOutOfRangeException.
        ''' </summary>
        Public Shared Function GetAttributeName(ByVal attribute As Attribute) As String
            Return attributeNames(attribute)
        End Function

#Region " Declarations "

        ''' <summary>
        ''' One store per adapter, bound to SQL Server through the SqlClient provider, the
        ''' configured connection string and the same transaction slot name that Initialize reads.
        ''' </summary>
        Private dsDefault As DataStore = New DataStore(New SqlServer2005Handler, "System.Data.SqlClient", Configuration.ConnectionString, DeklaritTransaction.TransactionSlotName)

        Dim resourceManager As System.Resources.ResourceManager
        Dim resourceManagerTables As System.Resources.ResourceManager
        Dim connDefault As ReadWriteConnection
        Dim cmItemsSelect1 As ReadWriteCommand
        Dim ItemsSelect1 As IDataReader
        Dim cmItemsSelect2 As ReadWriteCommand
        Dim ItemsSelect2 As IDataReader
        Dim scmdbuf As String
        Dim m_WhereString As String
        Dim m_RecordCount As Integer
        Dim sWhereSep As String
        Dim m_TopRowCount As Integer
        Dim m__AccountGUIDIsNull As Boolean
        Dim m_AccountGUID As Guid
        Dim m__AccountNameIsNull As Boolean
        Dim m_AccountName As String
        Dim m__ItemGUIDIsNull As Boolean
        Dim m_ItemGUID As Guid
        Dim m__ItemCodeIsNull As Boolean
        Dim m_ItemCode As String
        Dim m__ItemDescriptionIsNull As Boolean
        Dim m_ItemDescription As String
        Dim m__ItemLongDescriptionIsNull As Boolean
        Dim m_ItemLongDescription As String
        Dim m__ItemSellPriceIsNull As Boolean
        Dim m_ItemSellPrice As Decimal
        Dim m__GSTApplicableIsNull As Boolean
        Dim m_GSTApplicable As Boolean
        Dim m__IsConsultationTypeIsNull As Boolean
        Dim m_IsConsultationType As Boolean
        Dim m__IsSaleableIsNull As Boolean
        Dim m_IsSaleable As Boolean
        Dim m__SellPriceIncludesGSTIsNull As Boolean
        Dim m_SellPriceIncludesGST As Boolean
        Private rowItems As dpAccountItemsDataSet.ItemsRow
#End Region

#Region " Order Attribute Enum "


        ''' <summary>
        ''' Pairs a sortable column with its direction; the SQL column text is resolved once, in the
        ''' constructor, from attributeNames.
        ''' </summary>
        Public Class OrderAttribute

            Sub New(ByVal orderAttributeName As dpAccountItemsDataAdapter.Attribute, ByVal orderAttributeAscending As Boolean)

                Me.OrderAttributeName = orderAttributeName
                Me.OrderAttributeAscending = orderAttributeAscending
                Me.OrderAttributeString = attributeNames(Me.OrderAttributeName)

            End Sub

            ''' <summary>
            ''' Defaults the direction to ascending.
            ''' </summary>
            Sub New(ByVal orderAttributeName As dpAccountItemsDataAdapter.Attribute)

                Me.OrderAttributeName = orderAttributeName
                Me.OrderAttributeAscending = True
                Me.OrderAttributeString = attributeNames(Me.OrderAttributeName)

            End Sub

            Public OrderAttributeName As dpAccountItemsDataAdapter.Attribute
            Public OrderAttributeAscending As Boolean
            Public OrderAttributeString As String

        End Class

        Public Enum Attribute
            AccountGUID
            AccountName
            ItemGUID
            ItemCode
            ItemDescription
            ItemLongDescription
            ItemSellPrice
            GSTApplicable
            IsConsultationType
            IsSaleable
            SellPriceIncludesGST
        End Enum

#End Region

        ''' <summary>
        ''' Resets the per-row working fields and query text before each fill, so no values linger
        ''' from an earlier call.
        ''' </summary>
        Private Sub Initialize()
            resourceManager = Deklarit.Utils.ResourceManager.Instance
            resourceManagerTables = New System.Resources.ResourceManager("Tables", System.Reflection.Assembly.GetExecutingAssembly())
            scmdbuf = ""
            m_WhereString = ""
            m_RecordCount = 0
            sWhereSep = ""
            m_TopRowCount = 0
            m__AccountGUIDIsNull = False
            m_AccountGUID = Guid.Empty
            m__AccountNameIsNull = False
            m_AccountName = ""
            m__ItemGUIDIsNull = False
            m_ItemGUID = Guid.Empty
            m__ItemCodeIsNull = False
            m_ItemCode = ""
            m__ItemDescriptionIsNull = False
            m_ItemDescription = ""
            m__ItemLongDescriptionIsNull = False
            m_ItemLongDescription = ""
            m__ItemSellPriceIsNull = False
            m_ItemSellPrice = Nothing
            m__GSTApplicableIsNull = False
            m_GSTApplicable = Nothing
            m__IsConsultationTypeIsNull = False
            m_IsConsultationType = Nothing
            m__IsSaleableIsNull = False
            m_IsSaleable = Nothing
            m__SellPriceIncludesGSTIsNull = False
            m_SellPriceIncludesGST = Nothing
            ' When no transaction was set, the one stored in the thread's named data slot is used,
            ' which may be Nothing; once set, it stays for later calls on this adapter.
            If Me.Transaction Is Nothing Then
                Me.Transaction = CType(Thread.GetData(Thread.GetNamedDataSlot(DeklaritTransaction.TransactionSlotName)), IDbTransaction)
            End If

        End Sub

    End Class

End Namespace
