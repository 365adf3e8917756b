' Fills a typed consultation items data set with rows from Items left-joined to Account. Only
' items flagged as both consultation type and saleable are kept, along with any caller Filter.
' Fill and FillPage reset member state, open a connection on the current transaction, rebuild
' ORDER BY from Order and call executePrivate. executePrivate builds the SQL text, copies each row
' into a new Items row and accepts it. Paging uses TOP with a NOT IN subquery, and the record
' count is used to skip pages past the end. Update throws, so the adapter only reads.
Option Strict Off
Option Explicit On

Imports System
Imports System.Data
Imports System.Data.SqlTypes
Imports System.Globalization.CultureInfo
Imports Deklarit
Imports Deklarit.Data
Imports Deklarit.Utils
Imports System.Data.Common
Namespace MPBF.SQL
''' <summary>
''' ConsultationItemsDataAdapter
''' Get a list of Consultation Items to use for "Item Types" in the Sales and Platform module
''' 
''' Fields to be displayed:
''' 	ItemCode
''' 	ItemDescription
''' 	DefaultConsultationDuration
''' 	AccountName
'''
''' 	Only Saleable active items from mainteance list: IsSaleable should be considered
''' 
''' </summary>
Public Class dpConsultationItemsDataAdapter
    Implements System.Data.IDataAdapter
    Implements IdpConsultationItemsDataAdapter, vellaLix.MPBF.IdpConsultationItemsDataAdapter

    ''' <summary>
    ''' The data store is created only here, but Cleanup disposes it at the end of every fill and
    ''' count. Order starts empty, so the default query has no ORDER BY.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        dsDefault = New Deklarit.Data.DataStore(New Deklarit.Data.SqlServer2005Handler, "System.Data.SqlClient", Configuration.ConnectionString, DeklaritTransaction.TransactionSlotName)
        Init_order_Items()
        orderString = GetOrderString(Order, True)
        reverseOrderString = GetOrderString(Order, False)
    End Sub

    ''' <summary>
    ''' This transaction is passed to every connection request. If it is left Nothing, Initialize
    ''' takes one from the thread's named data slot.
    ''' </summary>
    Property Transaction() As System.Data.IDbTransaction
        Get
            Return daCurrentTransaction
        End Get
        Set(ByVal Value As System.Data.IDbTransaction)
            daCurrentTransaction = Value
        End Set
    End Property

    Public Property Order() As System.Collections.ArrayList
        Get
            Return orderArray
        End Get
        Set(ByVal value As System.Collections.ArrayList)
            orderArray = value
        End Set
    End Property

    ''' <summary>
    ''' Gives DESC to each item whose ascending flag differs from AscendingOrder, so False reverses
    ''' the list. Example: ItemCode ascending with True gives " ORDER BY  TM1.[ItemCode]". Order
    ''' must not be Nothing.
    ''' </summary>
    Public Shared Function GetOrderString(ByVal ListOrder As System.Collections.ArrayList, ByVal AscendingOrder As Boolean) As String

        Dim orderItem As OrderAttribute
        Dim sOrderString As String = ""
        Dim sOrderSep As String = ""

        If ListOrder.Count > 0 Then
            sOrderSep = " ORDER BY "
        End If

        For Each orderItem In ListOrder
            If orderItem.OrderAttributeAscending = AscendingOrder Then
                sOrderString += sOrderSep & " " & orderItem.OrderAttributeString
            Else
                sOrderString += sOrderSep & " " & orderItem.OrderAttributeString & " DESC"
            End If
            sOrderSep = ", "
        Next

        Return sOrderString

    End Function

#Region " IDataAdapter Interface Implementation "

    ' Description: Retrieves the table schema based on the selected schemaType
    Public Overridable Function FillSchema(ByVal dataSet As DataSet, _
                        ByVal schemaType As SchemaType) As DataTable() Implements System.Data.IDataAdapter.FillSchema
        ' Returns the tables already in the data set and ignores schemaType. For an empty data set
        ' the array bound is -1, which gives a zero-length array.
        Dim tables(dataSet.Tables.Count - 1) As DataTable
        dataSet.Tables.CopyTo(tables, 0)
        Return tables
    End Function

    ' Description: Unsupported method for retrieving updated data from the DataSet
    Public Overridable Function Update(ByVal dataSet As DataSet) As Integer Implements System.Data.IDataAdapter.Update
        ' Rows can only be read here; any attempt to write back fails with
        ' InvalidOperationException.
        Throw New InvalidOperationException()
    End Function

    ''' <summary>
    ''' Always reports Passthrough; assigned values are ignored.
    ''' </summary>
    Public Property MissingMappingAction() As MissingMappingAction Implements System.Data.IDataAdapter.MissingMappingAction
        Get
            Return System.Data.MissingMappingAction.Passthrough
        End Get
        Set(ByVal Value As MissingMappingAction)
        End Set
    End Property

    ''' <summary>
    ''' Always reports Ignore; assigned values are ignored.
    ''' </summary>
    Public Property MissingSchemaAction() As MissingSchemaAction Implements System.Data.IDataAdapter.MissingSchemaAction
        Get
            Return System.Data.MissingSchemaAction.Ignore
        End Get
        Set(ByVal Value As MissingSchemaAction)
        End Set
    End Property

    ''' <summary>
    ''' A new empty collection is built on every read, so any mappings added to it are lost.
    ''' </summary>
    Public ReadOnly Property TableMappings() As ITableMappingCollection Implements System.Data.IDataAdapter.TableMappings, IdpConsultationItemsDataAdapter.TableMappings
        Get
            Dim ColMappings As New DataTableMappingCollection
            Return ColMappings
        End Get
    End Property

    Private fillDataParameters() As DbParameter
    ''' <summary>
    ''' Built lazily as an empty array, because the queries are sent as plain text with no
    ''' parameters.
    ''' </summary>
    Public Overridable Function GetFillParameters() As IDataParameter() Implements System.Data.IDataAdapter.GetFillParameters
        If (fillDataParameters Is Nothing) Then
            Dim providerFactory As DbProviderFactory = DbProviderFactories.GetFactory("System.Data.SqlClient")
            ReDim fillDataParameters(-1)
        End If
        Return fillDataParameters
    End Function

    ''' <summary>
    ''' A typed data set goes straight to the typed overload. The typed variable makes overload
    ''' resolution pick that overload instead of calling this one again. Any other data set gets a
    ''' fresh typed set filled and merged into it. Both branches return 0, so the row count is not
    ''' reported.
    ''' </summary>
    Public Overridable Function Fill(ByVal dataSet As DataSet) As Integer Implements System.Data.IDataAdapter.Fill, IdpConsultationItemsDataAdapter.Fill, vellaLix.MPBF.IdpConsultationItemsDataAdapter.Fill
        dpConsultationItemsSet = TryCast(dataSet, dpConsultationItemsDataSet)
        If ((dpConsultationItemsSet Is Nothing) = False) Then
            Return Me.Fill(dpConsultationItemsSet)
        Else
            dpConsultationItemsSet = New dpConsultationItemsDataSet
            Me.Fill(dpConsultationItemsSet)
            dataSet.Merge(dpConsultationItemsSet)
            Return 0
        End If
    End Function

#End Region


    ' Description: Fills a typed DataSet
    Public Overridable Function FillPage(ByVal dataSet As DataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IdpConsultationItemsDataAdapter.FillPage, vellaLix.MPBF.IdpConsultationItemsDataAdapter.FillPage
        ' Same dispatch as Fill, with startRow and maxRows passed through unchanged. Both branches
        ' return 0.
        dpConsultationItemsSet = TryCast(dataSet, dpConsultationItemsDataSet)
        If ((dpConsultationItemsSet Is Nothing) = False) Then
            Return Me.FillPage(dpConsultationItemsSet, startRow, maxRows)
        Else
            dpConsultationItemsSet = New dpConsultationItemsDataSet
            Me.FillPage(dpConsultationItemsSet, startRow, maxRows)
            dataSet.Merge(dpConsultationItemsSet)
            Return 0
        End If
    End Function

    ''' <summary>
    ''' Order strings are rebuilt here so that changes to Order after construction take effect.
    ''' Passing maxRows -1 selects the unpaged query, and the row loop's counter never reaches -1,
    ''' so every row is copied. Cleanup runs in Finally even when the query fails.
    ''' </summary>
    Public Overridable Function Fill(ByVal dataSet As dpConsultationItemsDataSet) As Integer Implements vellaLix.MPBF.IdpConsultationItemsDataAdapter.Fill
        Initialize()
        Try
            connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
            dpConsultationItemsSet = dataSet
            ' This row is only a placeholder; executePrivate creates a new row for every record.
            rowItems = dpConsultationItemsSet.Items.NewItemsRow
            orderString = GetOrderString(Order, True)
            reverseOrderString = GetOrderString(Order, False)
            executePrivate(0, -1)
            Return 0

        Finally
            Cleanup()
        End Try
    End Function

    ' Description: Fills a page in a DataSet
    Public Overridable Function FillPage(ByVal dataSet As dpConsultationItemsDataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements vellaLix.MPBF.IdpConsultationItemsDataAdapter.FillPage
        ' startRow is the zero-based number of ordered rows to skip, and maxRows caps how many are
        ' copied. A negative maxRows fetches everything.
        Initialize()
        Try
            connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
            dpConsultationItemsSet = dataSet
            rowItems = dpConsultationItemsSet.Items.NewItemsRow
            orderString = GetOrderString(Order, True)
            reverseOrderString = GetOrderString(Order, False)
            executePrivate(startRow, maxRows)
            Return 0

        Finally
            Cleanup()
        End Try
    End Function

    ''' <summary>
    ''' Disposes the data store in Finally after counting, just as a fill does.
    ''' </summary>
    Public Overridable Function GetRecordCount() As Integer Implements IdpConsultationItemsDataAdapter.GetRecordCount, vellaLix.MPBF.IdpConsultationItemsDataAdapter.GetRecordCount
        Try
            Return GetInternalRecordCount()
        Finally
            Cleanup()
        End Try
    End Function

    Private Function GetInternalRecordCount() As Integer
        ' Description: Returns the total number of records in the Items table
        connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
        ' The count applies Filter and the fixed consultation and saleable conditions, as Fill does.
        Dim whereString As String = " WHERE " & filterString & "  TM1.[IsConsultationType] = 1 and TM1.[IsSaleable] = 1"
        ' The count uses the same join and WHERE as the row query, so it matches what paging will
        ' see. A Nothing filterString concatenates as an empty string, which leaves only the fixed
        ' conditions.
        scmdbuf = "SELECT COUNT(*) FROM ([Items] TM1 LEFT JOIN [Account] T2 ON T2.[AccountGUID] = TM1.[AccountGUID])" & whereString & "  "
        cmItemsSelect1 = connDefault.GetCommand(scmdbuf, False)
        cmItemsSelect1.ErrorMask = cmItemsSelect1.ErrorMask Or Deklarit.Data.ErrorMask.NoRowsError
        ItemsSelect1 = cmItemsSelect1.FetchData
        If (ItemsSelect1.IsDBNull(0) = True) Then
            m_RecordCount = 0
        Else
            m_RecordCount = ItemsSelect1.GetInt32(0)
        End If
        ItemsSelect1.Close()
        Return m_RecordCount
    End Function
    ''' <summary>
    ''' Three shapes of SQL are possible. A negative maxRows gives a plain select, startRow 0 gives
    ''' SELECT TOP maxRows, and any other startRow gives a nested NOT IN query. Connection, data set
    ''' and order strings must already be set by Fill or FillPage.
    ''' </summary>
    Public Sub executePrivate(ByVal startRow As Integer, ByVal maxRows As Integer)


        m_WhereString = " WHERE " & filterString & "  TM1.[IsConsultationType] = 1 and TM1.[IsSaleable] = 1"

        If maxRows >= 0 Then
            ' Return only rows from startRow to startRow + maxRows            
            If (startRow = 0) Then
                ' For first row just use SELECT TOP
                scmdbuf = "SELECT TOP " & maxRows.ToString & "  TM1.[ItemGUID], TM1.[ItemCode], TM1.[ItemDescription], TM1.[DefaultConsultationDuration], T2.[AccountName], TM1.[ConsultationTypeColour], T2.[AccountColour], TM1.[AccountGUID], TM1.[IsSaleable], TM1.[IsConsultationType] FROM ([Items] TM1 LEFT JOIN [Account] T2 ON T2.[AccountGUID] = TM1.[AccountGUID])" & m_WhereString & "" & orderString & ""
            Else
                ' For other rows use NOT IN syntax
                If ((m_WhereString.TrimEnd(" "c) = "".TrimEnd(" "c)) = True) Then
                    ' m_WhereString always holds the fixed conditions, so in practice " AND " is
                    ' chosen to extend it.
                    sWhereSep = " WHERE "
                Else
                    sWhereSep = " AND "
                End If
                ' First make sure we have enough records
                Dim count As Integer = GetInternalRecordCount
                ' Then see how many rows of a TOP clause to use
                m_TopRowCount = IIf(count >= startRow + maxRows, maxRows, IIf(count >= startRow, count - startRow, 0))
                ' Example: startRow 20 and maxRows 10. With a count of 25 this gives 5 and the
                ' page is fetched; with a count of 15 it gives 0 and the method returns here. The
                ' SQL below still uses TOP maxRows, and this value only decides the early exit.
                If m_TopRowCount = 0 Then
                    ' Nothing to return - just exit the adapter
                    Exit Sub
                End If
                ' Build the actual SQL statement
                scmdbuf = "SELECT TM1.[ItemGUID], TM1.[ItemCode], TM1.[ItemDescription], TM1.[DefaultConsultationDuration], T2.[AccountName], TM1.[ConsultationTypeColour], T2.[AccountColour], TM1.[AccountGUID], TM1.[IsSaleable], TM1.[IsConsultationType] FROM ([Items] TM1 LEFT JOIN [Account] T2 ON T2.[AccountGUID] = TM1.[AccountGUID]) WHERE TM1.[ItemGUID] IN ( SELECT TOP " & maxRows.ToString & " TM1.[ItemGUID]  FROM ([Items] TM1 LEFT JOIN [Account] T2 ON T2.[AccountGUID] = TM1.[AccountGUID])" & m_WhereString & "" & sWhereSep & "TM1.[ItemGUID] NOT IN ( SELECT TOP " & startRow.ToString & " TM1.[ItemGUID]  FROM ([Items] TM1 LEFT JOIN [Account] T2 ON T2.[AccountGUID] = TM1.[AccountGUID])" & m_WhereString & "" & orderString & ")" & orderString & ")" & orderString & ""
            End If
        Else
            ' Unpaged case: the same columns as the paged queries, with trailing ORDER BY only if
            ' Order is non-empty.
            scmdbuf = "SELECT TM1.[ItemGUID], TM1.[ItemCode], TM1.[ItemDescription], TM1.[DefaultConsultationDuration], T2.[AccountName], TM1.[ConsultationTypeColour], T2.[AccountColour], TM1.[AccountGUID], TM1.[IsSaleable], TM1.[IsConsultationType] FROM ([Items] TM1 LEFT JOIN [Account] T2 ON T2.[AccountGUID] = TM1.[AccountGUID])" & m_WhereString & "" & orderString & " "
        End If

        ' The loop reads the current row before it advances, so the first row must already be
        ' current once FetchData returns. HasMoreRows is then refreshed from Read at the end of
        ' each pass.
        cmItemsSelect2 = connDefault.GetCommand(scmdbuf, False)
        cmItemsSelect2.ErrorMask = cmItemsSelect2.ErrorMask Or Deklarit.Data.ErrorMask.NoRowsError
        ItemsSelect2 = cmItemsSelect2.FetchData
        Dim currentRowNum As Integer = 0
        ' Stops after maxRows rows; with maxRows -1 the counter never matches, so the loop ends
        ' only when rows run out.
        While (cmItemsSelect2.HasMoreRows = True) AndAlso (Not (currentRowNum = maxRows))
            ' Each getter sets the matching IsNull flag, which the assignments below use to choose
            ' between DBNull and the value read.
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
            ' A fresh row is created for each record so that added rows are never reused.
            rowItems = dpConsultationItemsSet.Items.NewItemsRow
            ' IIf stores DBNull for database NULLs; otherwise the value just read goes into the
            ' typed column.
            rowItems.Item("ItemGUID") = IIf(m__ItemGUIDIsNull = True, System.Convert.DBNull, m_ItemGUID)
            rowItems.Item("ItemCode") = IIf(m__ItemCodeIsNull = True, System.Convert.DBNull, m_ItemCode)
            rowItems.Item("ItemDescription") = IIf(m__ItemDescriptionIsNull = True, System.Convert.DBNull, m_ItemDescription)
            rowItems.Item("DefaultConsultationDuration") = IIf(m__DefaultConsultationDurationIsNull = True, System.Convert.DBNull, m_DefaultConsultationDuration)
            rowItems.Item("AccountName") = IIf(m__AccountNameIsNull = True, System.Convert.DBNull, m_AccountName)
            rowItems.Item("ConsultationTypeColour") = IIf(m__ConsultationTypeColourIsNull = True, System.Convert.DBNull, m_ConsultationTypeColour)
            rowItems.Item("AccountColour") = IIf(m__AccountColourIsNull = True, System.Convert.DBNull, m_AccountColour)

            ' The row is added and then accepted, so filled rows show as Unchanged rather than as
            ' pending inserts.
            AddRowItems()
            currentRowNum += 1
            cmItemsSelect2.HasMoreRows = ItemsSelect2.Read
        End While
        ItemsSelect2.Close()
        Cleanup()

    End Sub
    ''' <summary>
    ''' Disposes the shared data store; later fills use the same store object.
    ''' </summary>
    Protected Sub Cleanup()

        dsDefault.Dispose()

    End Sub


    Private Sub AddRowItems()
        dpConsultationItemsSet.Items.AddItemsRow(rowItems)
        rowItems.AcceptChanges()
    End Sub

#Region " Filter Methods "

    ''' <summary>
    ''' The setter keeps the raw condition and also the text built from it by
    ''' QueryHelper.AddFilterString. That text is placed as-is in front of the fixed consultation
    ''' and saleable conditions in both the count and the row queries.
    ''' </summary>
    Public Property Filter() As String Implements vellaLix.MPBF.IdpConsultationItemsDataAdapter.Filter
        Get
            Return filterCondition
        End Get
        Set(ByVal Value As String)
            filterCondition = Value
            filterString = QueryHelper.AddFilterString(filterCondition)
        End Set
    End Property
#End Region

#Region " Sort Methods "

    ''' <summary>
    ''' Each value is a position in attributeNames, so the enum and the array must keep the same
    ''' order and length.
    ''' </summary>
    Public Enum Attribute
        ItemGUID = 0
        ItemCode
        ItemDescription
        DefaultConsultationDuration
        AccountName
        ConsultationTypeColour
        AccountColour
    End Enum

    ''' <summary>
    ''' The constructors resolve the SQL column expression from attributeNames when the item is
    ''' created; the single-argument form sorts ascending.
    ''' </summary>
    Public Class OrderAttribute

        Public OrderAttributeName As Attribute
        Public OrderAttributeAscending As Boolean
        Public OrderAttributeString As String

        Public Sub New(ByVal orderAttributeName As Attribute, ByVal orderAttributeAscending As Boolean)
            MyBase.New()
            Me.OrderAttributeName = orderAttributeName
            Me.OrderAttributeAscending = orderAttributeAscending
            Me.OrderAttributeString = attributeNames(CInt(Me.OrderAttributeName))
        End Sub
        Public Sub New(ByVal orderAttributeName As Attribute)
            MyBase.New()
            Me.OrderAttributeName = orderAttributeName
            Me.OrderAttributeAscending = True
            Me.OrderAttributeString = attributeNames(CInt(Me.OrderAttributeName))
        End Sub
    End Class

    Private Sub Init_order_Items()

        Order = New System.Collections.ArrayList

    End Sub


    ''' <summary>
    ''' The TM1 and T2 aliases match the Items and Account aliases used in every query here, so
    ''' these entries can go straight into ORDER BY.
    ''' </summary>
    Private Shared attributeNames() As String =  _
        New String() {"TM1.[ItemGUID]", "TM1.[ItemCode]", "TM1.[ItemDescription]", "TM1.[DefaultConsultationDuration]", "T2.[AccountName]", "TM1.[ConsultationTypeColour]", "T2.[AccountColour]"}


    Public Shared Function GetAttributeName(ByVal attribute As Attribute) As String
        Return attributeNames(CInt(attribute))
    End Function

#End Region

#Region " Comparison Methods "

#End Region

#Region " Member Variables "

    Private scmdbuf As String

    Private m_WhereString As String
    Private m_RecordCount As Integer
    Private sWhereSep As String
    Private m_TopRowCount As Integer
    Private m__ItemGUIDIsNull As Boolean
    Private m_ItemGUID As System.Guid
    Private m__ItemCodeIsNull As Boolean
    Private m_ItemCode As String
    Private m__ItemDescriptionIsNull As Boolean
    Private m_ItemDescription As String
    Private m__DefaultConsultationDurationIsNull As Boolean
    Private m_DefaultConsultationDuration As Integer
    Private m__AccountNameIsNull As Boolean
    Private m_AccountName As String
    Private m__ConsultationTypeColourIsNull As Boolean
    Private m_ConsultationTypeColour As Integer
    Private m__AccountColourIsNull As Boolean
    Private m_AccountColour As Integer
    Private m__AccountGUIDIsNull As Boolean
    Private m_AccountGUID As System.Guid
    Private m__IsSaleableIsNull As Boolean
    Private m_IsSaleable As Boolean
    Private m__IsConsultationTypeIsNull As Boolean
    Private m_IsConsultationType As Boolean


#End Region

#Region " DataStore "
    Private dsDefault As Deklarit.Data.DataStore
#End Region

#Region " ResourceManager "
    Dim resourceManager As System.Resources.ResourceManager
    Dim resourceManagerTables As System.Resources.ResourceManager
#End Region

#Region " DataSet "
    ''' <summary>
    ''' Shared by the public fill methods, executePrivate and AddRowItems as the target for new
    ''' rows.
    ''' </summary>
    Dim dpConsultationItemsSet As dpConsultationItemsDataSet
#End Region

#Region " Connection "
    Dim connDefault As Deklarit.Data.ReadWriteConnection
    Dim daCurrentTransaction As System.Data.IDbTransaction
#End Region

#Region " Commands "
    ' Define command and adapters, one of each for each SQL statement.
    Private cmItemsSelect1 As Deklarit.Data.ReadWriteCommand
    Private ItemsSelect1 As IDataReader
    Private cmItemsSelect2 As Deklarit.Data.ReadWriteCommand
    Private ItemsSelect2 As IDataReader
#End Region

    Private filterCondition As String
    Private filterString As String
    Private filterStringCond As String
    Private orderString As String
    Private reverseOrderString As String
    Private orderArray As System.Collections.ArrayList

#Region " Temporary rows for relations "

#End Region

#Region " Row "
    Dim rowItems As dpConsultationItemsDataSet.ItemsRow
#End Region

    ''' <summary>
    ''' Resets all per-fill state before each fill, so values from an earlier fill are not carried
    ''' into the next.
    ''' </summary>
    Private Sub Initialize()

        resourceManager = Deklarit.Utils.ResourceManager.Instance
        resourceManagerTables = New System.Resources.ResourceManager("Tables", System.Reflection.Assembly.GetExecutingAssembly)
        scmdbuf = ""
        m_WhereString = ""
        m_RecordCount = 0
        sWhereSep = ""
        m_TopRowCount = 0
        m__ItemGUIDIsNull = False
        m_ItemGUID = System.Guid.Empty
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
        m_AccountGUID = System.Guid.Empty
        m__IsSaleableIsNull = False
        m_IsSaleable = Nothing
        m__IsConsultationTypeIsNull = False
        m_IsConsultationType = Nothing

        ' Takes an ambient transaction from the thread's named slot only when none is set. Once
        ' picked up, it stays on the adapter for later fills.
        If Transaction Is Nothing Then
            Transaction = CType(System.Threading.Thread.GetData(System.Threading.Thread.GetNamedDataSlot(DeklaritTransaction.TransactionSlotName)), System.Data.IDbTransaction)
        End If

    End Sub

End Class
End Namespace
