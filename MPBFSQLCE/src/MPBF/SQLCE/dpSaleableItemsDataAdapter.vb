' Loads rows from the Items table into a dpSaleableItemsDataSet, and counts them, through the
' IDataAdapter contract. Fill and FillPage reset per-row state in Initialize, open a connection on
' the current transaction and rebuild the ORDER BY text from Order. They then hand off to
' executePrivate, which builds the query, skips startRow rows and copies up to maxRows rows into
' the data set. Every query keeps only rows with IsSaleable = 1, after any Filter text. Update
' throws, and loaded rows are accepted, so the data set is left with no pending changes.
Option Explicit On 
Option Strict On

Imports System.Data
Imports System.Data.SqlServerCe
Imports System.Collections
Imports Deklarit.Data
Imports Deklarit.Utils
Imports System.Reflection
Imports System.Resources
Imports vellaLix.MPBF.DataAccessInterfaces

Namespace MPBF.SQLCE
    Public Class dpSaleableItemsDataAdapter

        Implements System.Data.IDataAdapter
        Implements IdpSaleableItemsDataAdapter

        ''' <summary>
        ''' The typed data set the current fill writes into; Fill and FillPage set it, and
        ''' executePrivate adds rows to its Items table.
        ''' </summary>
        Private dpSaleableItemsSet As dpSaleableItemsDataSet
        ''' <summary>
        ''' Passed to every GetReadWriteConnection call. When it is Nothing at Initialize it is
        ''' taken from the thread's named data slot, and once set it is kept for later calls.
        ''' </summary>
        Private daCurrentTransaction As IDbTransaction

        Private filterCondition As String
        Private filterString As String
        Private filterStringCond As String
        Private orderString As String
        Private reverseOrderString As String
        Private orderArray As ArrayList
        Private fillDataParameters() As SqlCeParameter
        ''' <summary>
        ''' Row being built by executePrivate; a new one is made for each result row before values
        ''' are copied in.
        ''' </summary>
        Dim rowItems As dpSaleableItemsDataSet.ItemsRow
        Dim m_RecordCount As Integer
        Dim m_ItemSellPrice As Decimal

        Dim scmdbuf As String
        Dim m_WhereString As String 'Where Clause
        ''' <summary>
        ''' Each IsNull flag is set by the matching dsDefault.Db read and decides whether the column
        ''' gets DBNull or the read value. Initialize resets all flags and values before each fill.
        ''' </summary>
        Dim m__ItemGUIDIsNull As Boolean
        Dim m__ItemDescriptionIsNull As Boolean
        Dim m__ItemLongDescriptionIsNull As Boolean
        Dim m__GSTApplicableIsNull As Boolean
        Dim m_GSTApplicable As Boolean
        Dim m__IsConsultationTypeIsNull As Boolean
        Dim m_IsConsultationType As Boolean
        Dim m__IsSaleableIsNull As Boolean
        Dim m_IsSaleable As Boolean
        Dim m__ItemSellPriceIsNull As Boolean
        Dim m__SellPriceIncludesGSTIsNull As Boolean
        Dim m_SellPriceIncludesGST As Boolean
        Dim m__AccountGUIDIsNull As Boolean
        Dim m_ItemLongDescription As String
        Dim m_ItemDescription As String
        Dim m_ItemGUID As Guid
        Dim m_AccountGUID As Guid
        ''' <summary>
        ''' Created once in the constructor; Cleanup disposes it at the end of each fill and count.
        ''' </summary>
        Dim dsDefault As DataStore
        Dim resourceManager As System.Resources.ResourceManager
        Dim resourceManagerTables As System.Resources.ResourceManager
        Dim connDefault As ReadWriteConnection
        Dim cmItemsSelect1 As ReadWriteCommand
        Dim ItemsSelect1 As IDataReader
        Dim cmItemsSelect2 As ReadWriteCommand
        Dim ItemsSelect2 As IDataReader
        ''' <summary>
        ''' Column text indexed by Attribute value, so the array and the enum must keep the same
        ''' order; OrderAttribute copies its entry from here.
        ''' </summary>
        Private Shared attributeNames() As String = { _
        "[ItemGUID]", _
        "[ItemDescription]", _
        "[ItemLongDescription]", _
        "[GSTApplicable]", _
        "[IsConsultationType]", _
        "[IsSaleable]", _
        "[ItemSellPrice]", _
       "[SellPriceIncludesGST]", _
       "[AccountGUID]"}


        Public Sub New()
            dsDefault = New DataStore(New SqlCeHandler(), Configuration.ConnectionString, DeklaritTransaction.TransactionSlotName)
            ' Order starts empty, so until entries are added no ORDER BY is emitted.
            Call Init_order_Items()
            orderString = GetOrderString(Order, True)
            reverseOrderString = GetOrderString(Order, False)
        End Sub

        Public Property Transaction() As System.Data.IDbTransaction
            Get
                Return daCurrentTransaction
            End Get
            Set(ByVal Value As System.Data.IDbTransaction)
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
        ''' An empty list gives no ORDER BY, and Order set to Nothing throws on Count. With
        ''' [ItemDescription ascending, ItemSellPrice descending] and AscendingOrder True it returns
        ''' " ORDER BY  [ItemDescription],  [ItemSellPrice] DESC"; False flips each direction.
        ''' </summary>
        Shared Function GetOrderString(ByVal ListOrder As ArrayList, ByVal AscendingOrder As Boolean) As String
            Dim orderString As String = ""
            Dim orderDelimiter As String = ""
            If ListOrder.Count > 0 Then
                orderDelimiter = " ORDER BY "
            End If
            Dim nextOrder As OrderAttribute

            For Each nextOrder In ListOrder
                If nextOrder.OrderAttributeAscending = AscendingOrder Then
                    orderString = orderString & orderDelimiter & " " & nextOrder.OrderAttributeString
                Else
                    orderString = orderString & orderDelimiter & " " & nextOrder.OrderAttributeString & " DESC"
                End If
                orderDelimiter = ", "
            Next

            Return orderString
        End Function

        Public Property MissingMappingAction() As System.Data.MissingMappingAction Implements System.Data.IDataAdapter.MissingMappingAction
            Get
                ' Fixed at Passthrough; the setter discards any value.
                Return System.Data.MissingMappingAction.Passthrough
            End Get
            Set(ByVal Value As System.Data.MissingMappingAction)
            End Set
        End Property

        Public Property MissingSchemaAction() As System.Data.MissingSchemaAction Implements System.Data.IDataAdapter.MissingSchemaAction
            Get
                ' Fixed at Ignore; the setter discards any value.
                Return System.Data.MissingSchemaAction.Ignore
            End Get
            Set(ByVal Value As System.Data.MissingSchemaAction)
            End Set
        End Property

        Public ReadOnly Property TableMappings() As System.Data.ITableMappingCollection Implements System.Data.IDataAdapter.TableMappings
            Get
                ' A new empty collection is returned on each read, so mappings added to it are not
                ' kept or used.
                Dim oCollection As New System.Data.Common.DataTableMappingCollection()
                TableMappings = oCollection
            End Get
        End Property

        ''' <summary>
        ''' Returns the data set's existing tables as they are, without reading the database;
        ''' schemaType is not used.
        ''' </summary>
        Public Overridable Function FillSchema(ByVal dataSet As System.Data.DataSet, ByVal schemaType As System.Data.SchemaType) As System.Data.DataTable() Implements System.Data.IDataAdapter.FillSchema
            Dim arrDT(dataSet.Tables.Count - 1) As DataTable
            dataSet.Tables.CopyTo(arrDT, 0)
            Return arrDT
        End Function

        Public Overridable Function Update(ByVal dataSet As System.Data.DataSet) As Integer Implements System.Data.IDataAdapter.Update
            Throw New InvalidOperationException
        End Function

        Public Overridable Function GetFillParameters() As IDataParameter() Implements System.Data.IDataAdapter.GetFillParameters

            ' Made once as an empty array and returned again on later calls; no fill takes
            ' parameters.
            If fillDataParameters Is Nothing Then
                Dim parameters(-1) As SqlCeParameter
                fillDataParameters = parameters
            End If
            Dim result() As IDataParameter
            result = fillDataParameters
            Return result

        End Function

        Public Overridable Function Fill(ByVal dataSet As System.Data.DataSet) As Integer Implements System.Data.IDataAdapter.Fill, IdpSaleableItemsDataAdapter.Fill
            Dim result As Integer
            ' A typed set is filled in place. The inner call goes to the typed overload because
            ' dpSaleableItemsSet is declared with that type, so there is no recursion. Any other
            ' DataSet gets a new typed set that is filled and then merged into it.
            dpSaleableItemsSet = TryCast(dataSet, dpSaleableItemsDataSet)
            If Not (dpSaleableItemsSet Is Nothing) Then
                result = Fill(dpSaleableItemsSet)
            Else
                dpSaleableItemsSet = New dpSaleableItemsDataSet
                Fill(dpSaleableItemsSet)
                dataSet.Merge(dpSaleableItemsSet)
                result = 0
            End If

            Return result

        End Function

        Public Overridable Function FillPage(ByVal dataSet As System.Data.DataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IdpSaleableItemsDataAdapter.FillPage
            Dim result As Integer
            ' Same dispatch as Fill, passing the paging values through.
            dpSaleableItemsSet = TryCast(dataSet, dpSaleableItemsDataSet)
            If Not (dpSaleableItemsSet Is Nothing) Then
                result = FillPage(dpSaleableItemsSet, startRow, maxRows)
            Else
                dpSaleableItemsSet = New dpSaleableItemsDataSet
                FillPage(dpSaleableItemsSet, startRow, maxRows)
                dataSet.Merge(dpSaleableItemsSet)
                result = 0
            End If

            Return result


        End Function

        Public Overridable Function Fill(ByVal dataSet As dpSaleableItemsDataSet) As Integer Implements IdpSaleableItemsDataAdapter.Fill

            'Local Variables

            Dim rowsAffected As Integer = 0

            'Code Starts here

            Initialize()


            Try
                ' The connection uses daCurrentTransaction, which Initialize may have just taken
                ' from the thread slot.
                connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
                dpSaleableItemsSet = dataSet
                ' This row is never added; executePrivate makes a fresh row for each result before
                ' adding it.
                rowItems = dpSaleableItemsSet.Items.NewItemsRow
                orderString = GetOrderString(Order, True)
                reverseOrderString = GetOrderString(Order, False)
                ' Start 0 and -1 load every row: rowsSelected counts up from 0 and never equals
                ' -1.
                executePrivate(0, -1)
            Finally
                Cleanup()
            End Try
            Return rowsAffected

        End Function


        Public Overridable Function FillPage(ByVal dataSet As dpSaleableItemsDataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IdpSaleableItemsDataAdapter.FillPage

            'Local Variables

            Dim rowsAffected As Integer = 0

            'Code Starts here

            Initialize()


            Try
                connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
                dpSaleableItemsSet = dataSet
                rowItems = dpSaleableItemsSet.Items.NewItemsRow
                orderString = GetOrderString(Order, True)
                reverseOrderString = GetOrderString(Order, False)
                ' startRow is zero-based. Over 25 matching rows, startRow 20 with maxRows 10 skips
                ' 20 rows and loads the last 5; maxRows 0 loads nothing.
                executePrivate(startRow, maxRows)
            Finally
                Cleanup()
            End Try
            Return rowsAffected

        End Function

        ''' <summary>
        ''' Counts the saleable items that pass Filter, as Fill does. Initialize is not called
        ''' here, so Transaction is only what a caller or an earlier Fill set.
        ''' </summary>
        Public Overridable Function GetRecordCount() As Integer Implements IdpSaleableItemsDataAdapter.GetRecordCount
            Dim result As Integer = 0

            Try

                result = GetInternalRecordCount()

            Finally
                Cleanup()
            End Try

            Return result
        End Function

        Private Function GetInternalRecordCount() As Integer


            Dim result As Integer

            connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

            Dim fullWhere As String
            ' Same WHERE text as executePrivate, so the count matches what an unpaged Fill loads;
            ' paging does not apply to it.
            fullWhere = " WHERE " & filterString & "  [IsSaleable] = 1"
            scmdbuf = "SELECT COUNT(*) FROM [Items]" & fullWhere & "  "
            cmItemsSelect1 = connDefault.GetNewCommand(scmdbuf, False)
            cmItemsSelect1.ErrorMask = cmItemsSelect1.ErrorMask Or ErrorMask.IgnoreEOF
            ItemsSelect1 = cmItemsSelect1.FetchData()
            ' A null COUNT result is taken as 0.
            If ItemsSelect1.IsDBNull(0) Then
                m_RecordCount = 0
            Else
                m_RecordCount = ItemsSelect1.GetInt32(0)
            End If
            ItemsSelect1.Close()
            result = m_RecordCount
            Return result
        End Function

        Public Property Filter() As String Implements IdpSaleableItemsDataAdapter.Filter

            Get
                Return filterCondition
            End Get
            Set(ByVal Value As String)
                filterCondition = Value
                ' The count and executePrivate place this text after WHERE, ahead of the
                ' IsSaleable test. When Filter was never set, filterString is Nothing and & treats
                ' it as empty.
                filterString = Deklarit.Data.QueryHelper.AddFilterString(filterCondition)
            End Set

        End Property
        ''' <summary>
        ''' Relies on connDefault and dpSaleableItemsSet having been set, as Fill and FillPage do.
        ''' </summary>
        Public Sub executePrivate(startRow As Integer, maxRows As Integer)


            m_WhereString = " WHERE " & filterString & "  [IsSaleable] = 1"
            scmdbuf = "SELECT [ItemGUID], [ItemDescription], [ItemLongDescription], [GSTApplicable], [IsConsultationType], [IsSaleable], [ItemSellPrice], [SellPriceIncludesGST], [AccountGUID] FROM [Items]" & m_WhereString & " " & orderString & "  "

            cmItemsSelect2 = connDefault.GetNewCommand(scmdbuf, False)
            cmItemsSelect2.ErrorMask = cmItemsSelect2.ErrorMask Or ErrorMask.IgnoreEOF
            ItemsSelect2 = cmItemsSelect2.FetchData()

            ' Both loops treat the reader as already on its first row after FetchData, with
            ' HasMoreRows telling whether that row exists; each Read moves on one row. A negative
            ' startRow skips nothing.
            While cmItemsSelect2.HasMoreRows AndAlso startRow > 0
                startRow = startRow - 1
                cmItemsSelect2.HasMoreRows = ItemsSelect2.Read()
            End While

            Dim rowsSelected As Integer = 0

            While cmItemsSelect2.HasMoreRows AndAlso rowsSelected <> maxRows

                ' Columns are read by position in the order of the SELECT list above, so changing
                ' that list means changing these indexes.
                m_ItemGUID = dsDefault.Db.GetGuidNE(ItemsSelect2, 0, m__ItemGUIDIsNull)

                m_ItemDescription = dsDefault.Db.GetStringNE(ItemsSelect2, 1, m__ItemDescriptionIsNull)

                m_ItemLongDescription = dsDefault.Db.GetString(ItemsSelect2, 2, m__ItemLongDescriptionIsNull)

                m_GSTApplicable = dsDefault.Db.GetBoolean(ItemsSelect2, 3, m__GSTApplicableIsNull)

                m_IsConsultationType = dsDefault.Db.GetBoolean(ItemsSelect2, 4, m__IsConsultationTypeIsNull)

                m_IsSaleable = dsDefault.Db.GetBoolean(ItemsSelect2, 5, m__IsSaleableIsNull)

                m_ItemSellPrice = dsDefault.Db.GetDecimal(ItemsSelect2, 6, m__ItemSellPriceIsNull)

                m_SellPriceIncludesGST = dsDefault.Db.GetBoolean(ItemsSelect2, 7, m__SellPriceIncludesGSTIsNull)

                m_AccountGUID = dsDefault.Db.GetGuidNE(ItemsSelect2, 8, m__AccountGUIDIsNull)

                rowItems = dpSaleableItemsSet.Items.NewItemsRow

                ' IIf evaluates both branches and returns Object, which the row indexer accepts; a
                ' flagged null becomes DBNull.
                rowItems("ItemGUID") = IIf(m__ItemGUIDIsNull, Convert.DBNull, m_ItemGUID)

                rowItems("ItemDescription") = IIf(m__ItemDescriptionIsNull, Convert.DBNull, m_ItemDescription)

                rowItems("ItemLongDescription") = IIf(m__ItemLongDescriptionIsNull, Convert.DBNull, m_ItemLongDescription)

                rowItems("GSTApplicable") = IIf(m__GSTApplicableIsNull, Convert.DBNull, m_GSTApplicable)

                rowItems("IsConsultationType") = IIf(m__IsConsultationTypeIsNull, Convert.DBNull, m_IsConsultationType)

                rowItems("IsSaleable") = IIf(m__IsSaleableIsNull, Convert.DBNull, m_IsSaleable)

                rowItems("ItemSellPrice") = IIf(m__ItemSellPriceIsNull, Convert.DBNull, m_ItemSellPrice)

                rowItems("SellPriceIncludesGST") = IIf(m__SellPriceIncludesGSTIsNull, Convert.DBNull, m_SellPriceIncludesGST)

                rowItems("AccountGUID") = IIf(m__AccountGUIDIsNull, Convert.DBNull, m_AccountGUID)

                AddRowItems()
                rowsSelected = rowsSelected + 1

                cmItemsSelect2.HasMoreRows = ItemsSelect2.Read()

            End While

            ItemsSelect2.Close()
            Cleanup()


        End Sub

        Protected Sub Cleanup()

            dsDefault.Dispose()
        End Sub

        Private Sub AddRowItems()

            dpSaleableItemsSet.Items.AddItemsRow(rowItems)
            ' Accepting each new row leaves it Unchanged, so loaded rows do not show up as inserts
            ' among the data set's changes.
            rowItems.AcceptChanges()
        End Sub


        Private Sub Init_order_Items()
            Me.Order = New ArrayList
        End Sub
        Public Shared Function GetAttributeName(ByVal attribute As Attribute) As String

            Return dpSaleableItemsDataAdapter.attributeNames(attribute)

        End Function

        Private Sub Initialize()

            resourceManager = Deklarit.Utils.ResourceManager.Instance
            resourceManagerTables = New System.Resources.ResourceManager("Tables", System.Reflection.Assembly.GetExecutingAssembly)
            scmdbuf = ""
            m_WhereString = ""
            m_RecordCount = 0

            m__ItemGUIDIsNull = False
            m_ItemGUID = System.Guid.Empty
            m__ItemDescriptionIsNull = False
            m_ItemDescription = ""
            m__ItemLongDescriptionIsNull = False
            m_ItemLongDescription = ""
            m__GSTApplicableIsNull = False
            m_GSTApplicable = False
            m__IsConsultationTypeIsNull = False
            m_IsConsultationType = False
            m__IsSaleableIsNull = False
            m_IsSaleable = False
            m__ItemSellPriceIsNull = False
            m_ItemSellPrice = 0D
            m__SellPriceIncludesGSTIsNull = False
            m_SellPriceIncludesGST = False
            m__AccountGUIDIsNull = False
            m_AccountGUID = System.Guid.Empty


            ' Transaction is filled only when unset, from the thread data slot named by
            ' DeklaritTransaction.TransactionSlotName. An empty slot leaves it Nothing, and a slot
            ' holding anything other than an IDbTransaction makes the cast throw.
            If Transaction Is Nothing Then
                Transaction = CType(System.Threading.Thread.GetData(System.Threading.Thread.GetNamedDataSlot(DeklaritTransaction.TransactionSlotName)), IDbTransaction)
            End If


        End Sub
        ''' <summary>
        ''' Values double as indexes into attributeNames: ItemSellPrice is 6, giving
        ''' "[ItemSellPrice]".
        ''' </summary>
        Enum Attribute
            ItemGUID
            ItemDescription
            ItemLongDescription
            GSTApplicable
            IsConsultationType
            IsSaleable
            ItemSellPrice
            SellPriceIncludesGST
            AccountGUID


        End Enum

        ''' <summary>
        ''' One sort key for Order. GetOrderString emits OrderAttributeString and appends DESC when
        ''' the key's direction differs from the one asked for.
        ''' </summary>
        Public Class OrderAttribute
            Public OrderAttributeName As Attribute
            Public OrderAttributeAscending As Boolean
            Public OrderAttributeString As String

            Public Sub New(ByVal orderAttributeName As Attribute, ByVal orderAttributeAscending As Boolean)
                Me.OrderAttributeName = orderAttributeName
                Me.OrderAttributeAscending = orderAttributeAscending
                Me.OrderAttributeString = dpSaleableItemsDataAdapter.attributeNames(Me.OrderAttributeName)
            End Sub

            Public Sub New(ByVal orderAttributeName As Attribute)
                Me.OrderAttributeName = orderAttributeName
                ' With no direction given, the key sorts ascending.
                Me.OrderAttributeAscending = True
                Me.OrderAttributeString = dpSaleableItemsDataAdapter.attributeNames(Me.OrderAttributeName)
            End Sub

        End Class
    End Class
End Namespace
