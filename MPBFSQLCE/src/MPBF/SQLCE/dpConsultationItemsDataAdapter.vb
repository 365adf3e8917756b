' Loads consultation items into the Items table of a dpConsultationItemsDataSet through the
' IDataAdapter interface. It reads only items flagged as both consultation type and saleable,
' joined to their account when one exists. Fill and FillPage reset per-row state through
' Initialize, open a connection under the current transaction, rebuild the ORDER BY from Order and
' hand off to executePrivate, which builds the SELECT, skips and caps rows for paging and adds
' each row to the set. GetRecordCount runs the matching COUNT(*) with the same Filter. Each fill
' and count ends in Cleanup, which disposes the DataStore.
Imports Deklarit.Data
Imports System.Data.Common
Imports System.Data.SqlServerCe

Namespace MPBF.SQLCE
    Public Class dpConsultationItemsDataAdapter
        Implements IDataAdapter, IdpConsultationItemsDataAdapter

        ''' <summary>
        ''' Positions match attributeNames; each value indexes the column expression used in ORDER
        ''' BY, so both lists must keep the same order.
        ''' </summary>
        Public Enum Attribute As Integer
            ItemGUID
            ItemCode
            ItemDescription
            DefaultConsultationDuration
            AccountName
            ConsultationTypeColour
            AccountColour
        End Enum

        ''' <summary>
        ''' One ORDER BY entry. The column expression is resolved from attributeNames at
        ''' construction and is not updated if OrderAttributeName changes later.
        ''' </summary>
        Public Class OrderAttribute
            Public OrderAttributeName As Attribute
            Public OrderAttributeAscending As Boolean
            Public OrderAttributeString As String

            Public Sub New(ByVal orderAttributeName As Attribute, ByVal orderAttributeAscending As Boolean)
                Me.OrderAttributeName = orderAttributeName
                Me.OrderAttributeAscending = orderAttributeAscending
                OrderAttributeString = attributeNames(CInt(Me.OrderAttributeName))
            End Sub

            Public Sub New(ByVal orderAttributeName As Attribute)
                Me.OrderAttributeName = orderAttributeName
                OrderAttributeAscending = True
                OrderAttributeString = attributeNames(CInt(Me.OrderAttributeName))
            End Sub

        End Class

        ''' <summary>
        ''' The set being filled. Fill and FillPage store it here so executePrivate and AddRowItems
        ''' write into it.
        ''' </summary>
        Private dpConsultationItemsSet As dpConsultationItemsDataSet

        Private daCurrentTransaction As IDbTransaction
        Private filterCondition As String
        Private filterString As String
        Private filterStringCond As String
        Private orderString As String
        Private reverseOrderString As String
        Private orderArray As ArrayList

        Private fillDataParameters As SqlCeParameter()
        Private rowItems As dpConsultationItemsDataSet.ItemsRow
        Private m_RecordCount As Integer
        Private m_DefaultConsultationDuration As Integer
        Private m_ConsultationTypeColour As Integer
        Private m_AccountColour As Integer
        Private scmdbuf As String
        Private m_WhereString As String
        ''' <summary>
        ''' Each flag receives the null state of its column for the current row and decides whether
        ''' DBNull is written into the row.
        ''' </summary>
        Private m__ItemGUIDIsNull As Boolean
        Private m__ItemCodeIsNull As Boolean
        Private m__ItemDescriptionIsNull As Boolean
        Private m__DefaultConsultationDurationIsNull As Boolean
        Private m__AccountNameIsNull As Boolean
        Private m__ConsultationTypeColourIsNull As Boolean
        Private m__AccountColourIsNull As Boolean
        Private m__AccountGUIDIsNull As Boolean
        Private m__IsSaleableIsNull As Boolean
        Private m_IsSaleable As Boolean
        Private m__IsConsultationTypeIsNull As Boolean
        Private m_IsConsultationType As Boolean
        Private m_ItemCode As String
        Private m_ItemDescription As String
        Private m_AccountName As String
        Private m_ItemGUID As Guid
        Private m_AccountGUID As Guid

        Private dsDefault As DataStore
        Private resourceManager As System.Resources.ResourceManager
        Private resourceManagerTables As System.Resources.ResourceManager
        Private connDefault As ReadWriteConnection
        Private cmItemsSelect1 As ReadWriteCommand
        Private ItemsSelect1 As System.Data.IDataReader
        Private cmItemsSelect2 As ReadWriteCommand
        Private ItemsSelect2 As System.Data.IDataReader

        Public Sub New()
            ' One DataStore per adapter instance, created here and disposed by Cleanup at the end
            ' of each fill or count.
            dsDefault = New DataStore(New SqlCeHandler, Configuration.ConnectionString, DeklaritTransaction.TransactionSlotName)

            Init_order_Items()

            orderString = GetOrderString(Order, True)
            reverseOrderString = GetOrderString(Order, False)
        End Sub

        ''' <summary>
        ''' When this is left Nothing, Initialize picks up the transaction stored in the thread's
        ''' named data slot before a fill.
        ''' </summary>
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
                Return Me.orderArray
            End Get
            Set(ByVal Value As ArrayList)
                Me.orderArray = Value
            End Set
        End Property

        ''' <summary>
        ''' Built the same way as in the reader class: AscendingOrder False flips each direction.
        ''' For [ItemCode ascending] the two results are ' ORDER BY  T1.[ItemCode]' and ' ORDER BY
        ''' T1.[ItemCode] DESC'. An empty list gives an empty string.
        ''' </summary>
        Public Shared Function GetOrderString(ByVal ListOrder As ArrayList, ByVal AscendingOrder As Boolean) As String
            Dim order_Renamed As OrderAttribute
            Dim OrderString As String = ""
            Dim OrderByComma As String = ""
            If ListOrder.Count > 0 Then
                OrderByComma = " ORDER BY "
            End If
            For Each order_Renamed In ListOrder
                If order_Renamed.OrderAttributeAscending = AscendingOrder Then
                    OrderString &= OrderByComma & " " & order_Renamed.OrderAttributeString
                Else
                    OrderString &= OrderByComma & " " & order_Renamed.OrderAttributeString & " DESC"
                End If
                OrderByComma = ", "
            Next order_Renamed
            Return (OrderString)
        End Function

        ''' <summary>
        ''' Fixed to Passthrough; assignments are ignored.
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
        ''' A new, empty collection on each read, so mappings added to it are not kept and play no
        ''' part in filling.
        ''' </summary>
        Public ReadOnly Property TableMappings() As System.Data.ITableMappingCollection Implements System.Data.IDataAdapter.TableMappings
            Get
                Return New System.Data.Common.DataTableMappingCollection
            End Get
        End Property

        ''' <summary>
        ''' Leaves the schema unchanged and returns a copy of the tables already in the set. With
        ''' three tables, the array has upper bound 2 and CopyTo fills it from index 0; with none,
        ''' upper bound -1 gives an empty array.
        ''' </summary>
        Public Overridable Function FillSchema(ByVal dataSet As System.Data.DataSet, ByVal schemaType As System.Data.SchemaType) As System.Data.DataTable() Implements System.Data.IDataAdapter.FillSchema
            Dim added As DataTable() = New DataTable(dataSet.Tables.Count - 1) {}
            dataSet.Tables.CopyTo(added, 0)
            Return (added)
        End Function

        ''' <summary>
        ''' This adapter only reads; any attempt to write changes back throws
        ''' InvalidOperationException.
        ''' </summary>
        Public Overridable Function Update(ByVal dataSet As System.Data.DataSet) As Integer Implements System.Data.IDataAdapter.Update
            Throw New InvalidOperationException
        End Function

        ''' <summary>
        ''' Returns a zero-length SqlCeParameter array (upper bound -1), created on the first call
        ''' and reused after that.
        ''' </summary>
        Public Overridable Function GetFillParameters() As System.Data.IDataParameter() Implements System.Data.IDataAdapter.GetFillParameters
            If fillDataParameters Is Nothing Then
                fillDataParameters = New SqlCeParameter(-1) {}
            End If
            Return fillDataParameters
        End Function

        ''' <summary>
        ''' A dpConsultationItemsDataSet is filled in place; any other DataSet is filled through a
        ''' new typed set and merged.
        ''' </summary>
        Public Overridable Function Fill(ByVal dataSet As DataSet) As Integer Implements System.Data.IDataAdapter.Fill, IdpConsultationItemsDataAdapter.Fill
            ' Both branches give the caller 0: the typed overload returns 0, and Return Nothing in
            ' an Integer function yields 0. Merge copies the typed set's tables and rows into the
            ' caller's set.
            dpConsultationItemsSet = TryCast(dataSet, dpConsultationItemsDataSet)
            If Not (dpConsultationItemsSet Is Nothing) Then
                Return Fill(dpConsultationItemsSet)
            Else
                dpConsultationItemsSet = New dpConsultationItemsDataSet
                Fill(dpConsultationItemsSet)
                dataSet.Merge(dpConsultationItemsSet)
                Return Nothing
            End If
        End Function

        ''' <summary>
        ''' Paging counterpart of Fill, with the same split between filling a typed set directly and
        ''' merging into any other DataSet.
        ''' </summary>
        Public Overridable Function FillPage(ByVal dataSet As DataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IdpConsultationItemsDataAdapter.FillPage
            dpConsultationItemsSet = TryCast(dataSet, dpConsultationItemsDataSet)
            If Not (dpConsultationItemsSet Is Nothing) Then
                Return FillPage(dpConsultationItemsSet, startRow, maxRows)
            Else
                dpConsultationItemsSet = New dpConsultationItemsDataSet
                FillPage(dpConsultationItemsSet, startRow, maxRows)
                dataSet.Merge(dpConsultationItemsSet)
                Return Nothing
            End If
        End Function

        ''' <summary>
        ''' A maxRows of -1 never equals the running count in executePrivate, so every matching row
        ''' is loaded. The Finally makes Cleanup run even when the query fails.
        ''' </summary>
        Public Overridable Function Fill(ByVal dataSet As dpConsultationItemsDataSet) As Integer Implements IdpConsultationItemsDataAdapter.Fill
            Initialize()

            Try
                connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

                dpConsultationItemsSet = dataSet
                rowItems = dpConsultationItemsSet.Items.NewItemsRow()

                orderString = GetOrderString(Order, True)
                reverseOrderString = GetOrderString(Order, False)

                executePrivate(0, -1)
            Finally
                Cleanup()
            End Try

            Return (0)
        End Function

        ''' <summary>
        ''' startRow is the number of rows to skip from the top of the ordered result, and maxRows
        ''' caps the rows added. For example, startRow 20 and maxRows 10 adds rows 21 to 30 when
        ''' that many exist.
        ''' </summary>
        Public Overridable Function FillPage(ByVal dataSet As dpConsultationItemsDataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IdpConsultationItemsDataAdapter.FillPage
            Initialize()

            Try
                connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

                dpConsultationItemsSet = dataSet
                rowItems = dpConsultationItemsSet.Items.NewItemsRow()

                orderString = GetOrderString(Order, True)
                reverseOrderString = GetOrderString(Order, False)

                executePrivate(startRow, maxRows)
            Finally
                Cleanup()
            End Try

            Return (0)
        End Function

        ''' <summary>
        ''' The count applies Filter and the fixed IsConsultationType and IsSaleable conditions, as
        ''' Fill does. Initialize is not called here, so the current Transaction property is used
        ''' as is.
        ''' </summary>
        Public Overridable Function GetRecordCount() As Integer Implements IdpConsultationItemsDataAdapter.GetRecordCount
            Try
                Return GetInternalRecordCount()
            Finally
                Cleanup()
            End Try
        End Function

        ''' <summary>
        ''' Uses the same FROM and WHERE as executePrivate, without ORDER BY, so the count matches
        ''' what Fill would load. A NULL result counts as 0.
        ''' </summary>
        Private Function GetInternalRecordCount() As Integer
            connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

            ' filterString sits between WHERE and the fixed conditions. If Filter was never set it
            ' is Nothing, which & treats as an empty string, leaving only the fixed conditions.
            ' Whatever QueryHelper.AddFilterString returns must read as valid SQL in that
            ' position.
            Dim sWhereString As String = " WHERE " & filterString & "  T1.[IsConsultationType] = 1 and T1.[IsSaleable] = 1"
            scmdbuf = "SELECT COUNT(*) FROM ([Items] T1 LEFT JOIN [Account] T2 ON T2.[AccountGUID] = T1.[AccountGUID])" & sWhereString & "  "
            cmItemsSelect1 = connDefault.GetNewCommand(scmdbuf, False)
            cmItemsSelect1.ErrorMask = cmItemsSelect1.ErrorMask Or ErrorMask.RecordNotFound
            ItemsSelect1 = cmItemsSelect1.FetchData()
            If ItemsSelect1.IsDBNull(0) Then
                m_RecordCount = 0
            Else
                m_RecordCount = ItemsSelect1.GetInt32(0)
            End If
            ItemsSelect1.Close()

            Return (m_RecordCount)
        End Function

        ''' <summary>
        ''' Expects connDefault, dpConsultationItemsSet, orderString and the filter to be set
        ''' already; Fill and FillPage do this before calling it.
        ''' </summary>
        Public Sub executePrivate(ByVal startRow As Integer, ByVal maxRows As Integer)

            m_WhereString = " WHERE " & filterString & "  T1.[IsConsultationType] = 1 and T1.[IsSaleable] = 1"
            scmdbuf = "SELECT T1.[ItemGUID], T1.[ItemCode], T1.[ItemDescription], T1.[DefaultConsultationDuration], T2.[AccountName], T1.[ConsultationTypeColour], T2.[AccountColour], T1.[AccountGUID], T1.[IsSaleable], T1.[IsConsultationType] FROM ([Items] T1 LEFT JOIN [Account] T2 ON T2.[AccountGUID] = T1.[AccountGUID])" & m_WhereString & " " & orderString & "  "
            cmItemsSelect2 = connDefault.GetNewCommand(scmdbuf, False)
            cmItemsSelect2.ErrorMask = cmItemsSelect2.ErrorMask Or ErrorMask.RecordNotFound
            ItemsSelect2 = cmItemsSelect2.FetchData()

            ' Skip phase: each Read moves past one row until startRow reaches 0 or the rows run
            ' out. HasMoreRows is kept in step with the last Read, so both loops stop at the end
            ' of the data.
            Do While cmItemsSelect2.HasMoreRows() AndAlso startRow > 0
                startRow -= 1
                cmItemsSelect2.HasMoreRows = ItemsSelect2.Read()
            Loop
            Dim recordCount As Integer = 0
            ' Copy phase: stops after maxRows rows, or runs to the end of the data when maxRows is
            ' negative.
            Do While cmItemsSelect2.HasMoreRows() AndAlso recordCount <> maxRows
                ' Each getter gets the column ordinal and that column's null flag. Ordinals follow
                ' the SELECT list, so reordering the columns there means renumbering these calls.
                m_ItemGUID = dsDefault.Db.GetGuidNE(ItemsSelect2, 0, m__ItemGUIDIsNull)
                m_ItemCode = dsDefault.Db.GetStringNE(ItemsSelect2, 1, m__ItemCodeIsNull)
                m_ItemDescription = dsDefault.Db.GetStringNE(ItemsSelect2, 2, m__ItemDescriptionIsNull)
                m_DefaultConsultationDuration = dsDefault.Db.GetInt32(ItemsSelect2, 3, m__DefaultConsultationDurationIsNull)
                m_AccountName = dsDefault.Db.GetString(ItemsSelect2, 4, m__AccountNameIsNull)
                m_ConsultationTypeColour = dsDefault.Db.GetInt32(ItemsSelect2, 5, m__ConsultationTypeColourIsNull)
                m_AccountColour = dsDefault.Db.GetInt32NE(ItemsSelect2, 6, m__AccountColourIsNull)
                m_AccountGUID = dsDefault.Db.GetGuidNE(ItemsSelect2, 7, m__AccountGUIDIsNull)
                m_IsSaleable = dsDefault.Db.GetBoolean(ItemsSelect2, 8, m__IsSaleableIsNull)
                m_IsConsultationType = dsDefault.Db.GetBoolean(ItemsSelect2, 9, m__IsConsultationTypeIsNull)

                m_AccountName = dsDefault.Db.GetString(ItemsSelect2, 4, m__AccountNameIsNull)
                m_AccountColour = dsDefault.Db.GetInt32NE(ItemsSelect2, 6, m__AccountColourIsNull)

                rowItems = dpConsultationItemsSet.Items.NewItemsRow
                ' IIf evaluates both arguments, then stores DBNull where the flag marks the column
                ' as NULL. For example, an item with no account has NULL AccountName and
                ' AccountColour from the LEFT JOIN.
                rowItems("ItemGUID") = IIf(m__ItemGUIDIsNull, Convert.DBNull, m_ItemGUID)
                rowItems("ItemCode") = IIf(m__ItemCodeIsNull, Convert.DBNull, m_ItemCode)
                rowItems("ItemDescription") = IIf(m__ItemDescriptionIsNull, Convert.DBNull, m_ItemDescription)
                rowItems("DefaultConsultationDuration") = IIf(m__DefaultConsultationDurationIsNull, Convert.DBNull, m_DefaultConsultationDuration)
                rowItems("AccountName") = IIf(m__AccountNameIsNull, Convert.DBNull, m_AccountName)
                rowItems("ConsultationTypeColour") = IIf(m__ConsultationTypeColourIsNull, Convert.DBNull, m_ConsultationTypeColour)
                rowItems("AccountColour") = IIf(m__AccountColourIsNull, Convert.DBNull, m_AccountColour)
                AddRowItems()
                recordCount += 1
                cmItemsSelect2.HasMoreRows = ItemsSelect2.Read()
            Loop
            ItemsSelect2.Close()

            Cleanup()
        End Sub

        ''' <summary>
        ''' Column expressions indexed by Attribute. The T1 and T2 aliases are Items and Account in
        ''' this adapter's queries, so these strings are valid only there.
        ''' </summary>
        Private Shared attributeNames As String() = {"T1.[ItemGUID]", "T1.[ItemCode]", "T1.[ItemDescription]", "T1.[DefaultConsultationDuration]", "T2.[AccountName]", "T1.[ConsultationTypeColour]", "T2.[AccountColour]"}

        ' Used by the DB Layer.  Do not remove.
        ' Subclasses should use this method to reset the state of the class.
        Protected Sub Cleanup()
            ' Disposes the shared DataStore; this is the last step of Fill, FillPage,
            ' GetRecordCount and executePrivate.
            dsDefault.Dispose()
        End Sub

        ''' <summary>
        ''' AcceptChanges marks each loaded row Unchanged, so the set does not treat fetched rows as
        ''' pending inserts.
        ''' </summary>
        Private Sub AddRowItems()
            dpConsultationItemsSet.Items.AddItemsRow(rowItems)
            rowItems.AcceptChanges()
        End Sub

        ' Document-level filter property
        Public Property Filter() As String Implements IdpConsultationItemsDataAdapter.Filter
            Get
                Return Me.filterCondition
            End Get
            Set(ByVal Value As String)
                ' Setting Filter also rebuilds filterString, which is what the queries use; the
                ' raw condition is kept only for the getter.
                Me.filterCondition = Value
                Me.filterString = QueryHelper.AddFilterString(filterCondition)
            End Set
        End Property

        Private Sub Init_order_Items()
            Order = New ArrayList()
        End Sub

        Public Shared Function GetAttributeName(ByVal attribute As Attribute) As String
            Return attributeNames(CInt(attribute))
        End Function

        ' Initializes local variables
        Private Sub Initialize()
            ' Resets every per-row value and null flag so nothing from an earlier fill carries
            ' into the next.
            resourceManager = Deklarit.Utils.ResourceManager.Instance
            resourceManagerTables = New Global.System.Resources.ResourceManager("Tables", System.Reflection.Assembly.GetExecutingAssembly)

            scmdbuf = ""
            m_WhereString = ""
            m_RecordCount = 0
            m__ItemGUIDIsNull = False
            m_ItemGUID = Nothing
            m__ItemCodeIsNull = False
            m_ItemCode = ""
            m__ItemDescriptionIsNull = False
            m_ItemDescription = ""
            m__DefaultConsultationDurationIsNull = False
            m_DefaultConsultationDuration = 0
            m__AccountNameIsNull = False
            m_AccountName = ""
            m__ConsultationTypeColourIsNull = False
            m_ConsultationTypeColour = 0
            m__AccountColourIsNull = False
            m_AccountColour = 0
            m__AccountGUIDIsNull = False
            m_AccountGUID = Nothing
            m__IsSaleableIsNull = False
            m_IsSaleable = Nothing
            m__IsConsultationTypeIsNull = False
            m_IsConsultationType = Nothing

            ' A Transaction set explicitly takes precedence. Otherwise the one in the thread-local
            ' slot is used, and if none is stored, Transaction stays Nothing.
            If Transaction Is Nothing Then
                Transaction = CType(System.Threading.Thread.GetData(System.Threading.Thread.GetNamedDataSlot(DeklaritTransaction.TransactionSlotName)), System.Data.IDbTransaction)
            End If
        End Sub

    End Class
End Namespace
