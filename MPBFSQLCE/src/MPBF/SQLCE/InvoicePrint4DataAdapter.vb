' Loads, read-only, the ProviderDetails rows of one location and user, each joined with its
' HealthFund name, into the ProviderDetails table of an InvoicePrint4DataSet. Every Fill or
' FillPage overload ends in the typed overload that takes location and user. That overload resets
' state, opens a connection inside the current transaction, records the parameters and order, then
' calls executePrivate to build the query, skip startRow rows and add up to maxRows rows.
' Overloads without location and user reuse the values stored by an earlier call. A plain DataSet
' is filled through a temporary typed set that is then merged in. GetRecordCount counts over the
' same join and conditions, and Update always throws.
#If CONFIG = "SqlCe" Then


Imports System.Data
Imports System.Text
Imports System.Resources

Imports Deklarit
Imports Deklarit.Utils
Imports Deklarit.Data

Imports System.Data.SqlServerCe

Namespace MPBF.SQLCE

#Region " InvoicePrint4DataAdapter "


Public Class InvoicePrint4DataAdapter
    Implements IDataAdapter
    Implements IInvoicePrint4DataAdapter

    Public Enum Attribute
        LocationID
        UserID
        ProviderDetailsGUID
        HealthFundGUID
        ProviderNumber
        HealthFund
    End Enum

    ''' <summary>
    ''' One sort key. Its column text is looked up once, at construction, so the SQL fragment stays
    ''' fixed for the life of the object.
    ''' </summary>
    Public Class OrderAttribute
        Public OrderAttributeName As Attribute
        Public OrderAttributeAscending As Boolean
        Public OrderAttributeString As String

        ''' <summary>
        ''' The direction given here decides whether GetOrderString writes the key plain or with
        ''' DESC.
        ''' </summary>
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

#Region " Global Variables "

    Private InvoicePrint4Set As InvoicePrint4DataSet
    ''' <summary>
    ''' The transaction used for every connection. When none is set, Initialize takes it from the
    ''' thread's named data slot.
    ''' </summary>
    Private daCurrentTransaction As System.Data.IDbTransaction


    Private filterCondition As String
    Private filterString As String
    Private filterStringCond As String

    Private orderString As String
    Private reverseOrderString As String
    Private orderArray As ArrayList

    ''' <summary>
    ''' Created lazily. Holds the last location and user passed in, which the overloads without
    ''' those arguments parse back.
    ''' </summary>
    Private fillDataParameters As SqlCeParameter()

    Private rowProviderDetails As InvoicePrint4DataSet.ProviderDetailsRow

    ''' <summary>
    ''' The location and user that executePrivate binds into its query. Initialize zeroes them
    ''' before each Fill or FillPage.
    ''' </summary>
    Private AV8Locatio As Int32
    Private AV9UserID As Int32


    Private m_RecordCount As Int32
    ''' <summary>
    ''' Per-column buffers for the current row. Each value has a flag that the Db getters set when
    ''' the column is NULL.
    ''' </summary>
    Private m_LocationID As Int32
    Private m_UserID As Int32

    Private scmdbuf As String
    Private m_WhereString As String
    Private m__LocationIDIsNull As Boolean
    Private m__UserIDIsNull As Boolean
    Private m__ProviderDetailsGUIDIsNull As Boolean
    Private m__HealthFundGUIDIsNull As Boolean
    Private m__ProviderNumberIsNull As Boolean
    Private m__HealthFundIsNull As Boolean
    Private m_ProviderNumber As String
    Private m_HealthFund As String
    Private m_ProviderDetailsGUID As Guid
    Private m_HealthFundGUID As Guid

    Private dsDefault As DataStore

    Private resManager As System.Resources.ResourceManager
    Private resourceManagerTables As System.Resources.ResourceManager

    ' Connection
    Private connDefault As Deklarit.Data.ReadWriteConnection

    ' Command for method GetRecordCount
    Private cmProviderDetailsSelect1 As Deklarit.Data.ReadWriteCommand
    Private ProviderDetailsSelect1 As IDataReader

    ' Command for method Fill
    Private cmProviderDetailsSelect2 As Deklarit.Data.ReadWriteCommand
    Private ProviderDetailsSelect2 As IDataReader

#End Region

    ''' <summary>
    ''' Indexed by the Attribute enum's values, so entries must stay in the enum's order. T1 and T2
    ''' are the aliases used in both queries' FROM clauses.
    ''' </summary>
    Private Shared attributeNames As String() = New String() {"T1.[LocationID]", "T1.[UserID]", "T1.[ProviderDetailsGUID]", "T1.[HealthFundGUID]", "T1.[ProviderNumber]", "T2.[HealthFund]"}

#Region " Constructors "

    Public Sub New()
        MyBase.New()
        ' The store is created once per adapter. Fill, FillPage and GetRecordCount all open their
        ' connections through it.
        dsDefault = New DataStore(New SqlCeHandler, Configuration.ConnectionString, DeklaritTransaction.TransactionSlotName)
        Init_order_Providerdetails()
        orderString = GetOrderString(Order, True)
        reverseOrderString = GetOrderString(Order, False)
    End Sub
#End Region

#Region "  Transaction "

    Public Property Transaction() As IDbTransaction Implements IInvoicePrint4DataAdapter.Transaction
        Get
            Return Me.daCurrentTransaction
        End Get
        Set(ByVal Value As IDbTransaction)
            Me.daCurrentTransaction = Value
        End Set
    End Property

#End Region ' Transaction
#Region " Order "

    Public Property Order() As ArrayList Implements IInvoicePrint4DataAdapter.Order
        Get
            Return Me.orderArray
        End Get
        Set(ByVal Value As ArrayList)
            Me.orderArray = Value
        End Set
    End Property


    ''' <summary>
    ''' Builds the ORDER BY clause, or an empty string for an empty list. Keys matching
    ''' AscendingOrder are written plain, and the others get DESC. Example: LocationID ascending
    ''' plus HealthFund descending gives " ORDER BY  T1.[LocationID],  T2.[HealthFund] DESC" for
    ''' True and " ORDER BY  T1.[LocationID] DESC,  T2.[HealthFund]" for False.
    ''' </summary>
    Public Shared Function GetOrderString(ByVal ListOrder As ArrayList, ByVal AscendingOrder As Boolean) As String
        Dim Result As String = ""

        Dim Attrib As OrderAttribute
        Dim Separator As String = ""

        If ListOrder.Count > 0 Then
            Separator = " ORDER BY "
        End If

        Dim myEnum As System.Collections.IEnumerator = ListOrder.GetEnumerator()
        While myEnum.MoveNext()
            Attrib = CType(myEnum.Current, OrderAttribute)
            If Attrib.OrderAttributeAscending = AscendingOrder Then
                Result = Result & Separator & " " & Attrib.OrderAttributeString
            Else
                Result = Result & Separator & " " & Attrib.OrderAttributeString & " DESC"
            End If
            Separator = ", "
        End While

        Return Result
    End Function

#End Region ' Order

#Region " MissingMappingAction "

    ''' <summary>
    ''' Fixed at Passthrough. Values assigned are discarded.
    ''' </summary>
    Public Property MissingMappingAction() As System.Data.MissingMappingAction Implements System.Data.IDataAdapter.MissingMappingAction
        Get
            Return System.Data.MissingMappingAction.Passthrough
        End Get
        Set(ByVal Value As System.Data.MissingMappingAction)
        End Set
    End Property

#End Region ' MissingMappingAction
#Region " MissingSchemaAction "

    ''' <summary>
    ''' Fixed at Ignore. Values assigned are discarded.
    ''' </summary>
    Public Property MissingSchemaAction() As System.Data.MissingSchemaAction Implements System.Data.IDataAdapter.MissingSchemaAction
        Get
            Return System.Data.MissingSchemaAction.Ignore
        End Get
        Set(ByVal Value As System.Data.MissingSchemaAction)
        End Set
    End Property

#End Region ' MissingSchemaAction
#Region " TableMappings "

    ''' <summary>
    ''' Returns a new empty collection on each call, so mappings added to it are not kept.
    ''' </summary>
    Public ReadOnly Property TableMappings() As System.Data.ITableMappingCollection Implements System.Data.IDataAdapter.TableMappings
        Get
            Return New System.Data.Common.DataTableMappingCollection
        End Get
    End Property

#End Region ' TableMappings
#Region " FillSchema "

    ''' <summary>
    ''' No schema is read from the database, and schemaType is not used. The result is an array of
    ''' the tables already in dataSet.
    ''' </summary>
    Public Overridable Overloads Function FillSchema(ByVal dataSet As System.Data.DataSet, ByVal schemaType As System.Data.SchemaType) As System.Data.DataTable() Implements System.Data.IDataAdapter.FillSchema
        Dim mySchema(dataSet.Tables.Count - 1) As System.Data.DataTable
        dataSet.Tables.CopyTo(mySchema, 0)
        Return mySchema
    End Function

#End Region ' FillSchema
#Region " Update "

    ''' <summary>
    ''' The adapter only reads, so any call throws InvalidOperationException.
    ''' </summary>
    Public Overridable Overloads Function Update(ByVal dataSet As System.Data.DataSet) As System.Int32 Implements System.Data.IDataAdapter.Update
        Throw New InvalidOperationException
    End Function

#End Region ' Update

#Region " Fill Parameters "

    ''' <summary>
    ''' Creates the two parameters on the first call only and returns the same array afterwards.
    ''' Callers therefore see, and can change, the stored values.
    ''' </summary>
    Public Overridable Function GetFillParameters() As System.Data.IDataParameter() Implements System.Data.IDataAdapter.GetFillParameters
        If fillDataParameters Is Nothing Then
            Dim paramLocationID As New SqlCeParameter("LocationID", SqlDbType.Int)
            Dim paramUserID As New SqlCeParameter("UserID", SqlDbType.Int)
            fillDataParameters = New SqlCeParameter() {paramLocationID, paramUserID}
        End If
        Return fillDataParameters
    End Function

    ''' <summary>
    ''' Records the values that the overloads without location and user later parse back.
    ''' </summary>
    Private Sub SetFillParameters(ByVal locationID As Int32, ByVal userID As Int32)
        If fillDataParameters Is Nothing Then
            GetFillParameters()
        End If
        fillDataParameters(0).Value = locationID
        fillDataParameters(1).Value = userID
    End Sub

    ''' <summary>
    ''' Order and Filter are read at this call, so changes made before it apply. The return value is
    ''' 0 whatever the number of rows loaded.
    ''' </summary>
    Overridable Overloads Function Fill(ByVal dataSet As InvoicePrint4DataSet, ByVal locationID As Int32, ByVal userID As Int32) As Int32 Implements IInvoicePrint4DataAdapter.Fill

        ' Initialize runs first so that the thread-slot transaction is in place before the
        ' connection is requested.
        Initialize()
        Try
            connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

            Me.InvoicePrint4Set = dataSet

            SetFillParameters(locationID, userID)


            AV8Locatio = locationID
            AV9UserID = userID

            orderString = GetOrderString(Order, True)
            reverseOrderString = GetOrderString(Order, False)


            ' Create new DataReader
            ' A maxRows of -1 places no limit on the rows read.
            executePrivate(0, -1)
        Finally
            Cleanup()
        End Try

        Return 0
    End Function


    ''' <summary>
    ''' Same steps as Fill, but passes startRow and maxRows through. Example: startRow 20 with
    ''' maxRows 10 loads rows 21 to 30 of the ordered result when that many exist.
    ''' </summary>
    Overridable Overloads Function FillPage(ByVal dataSet As InvoicePrint4DataSet, ByVal locationID As Int32, ByVal userID As Int32, ByVal startRow As Int32, ByVal maxRows As Int32) As Int32 Implements IInvoicePrint4DataAdapter.FillPage

        Initialize()
        Try
            connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

            Me.InvoicePrint4Set = dataSet

            SetFillParameters(locationID, userID)


            AV8Locatio = locationID
            AV9UserID = userID

            orderString = GetOrderString(Order, True)
            reverseOrderString = GetOrderString(Order, False)


            ' Create new DataReader
            executePrivate(startRow, maxRows)
        Finally
            Cleanup()
        End Try

        Return 0
    End Function

#End Region

#Region " GetRecordCount "

    ''' <summary>
    ''' The count applies the location and user conditions and Filter. Over the same inner
    ''' join it therefore matches Fill. Providers whose HealthFundGUID has no
    ''' HealthFund row are left out of both.
    ''' </summary>
    Overridable Function GetRecordCount(ByVal locationID As Int32, ByVal userID As Int32) As Int32 Implements IInvoicePrint4DataAdapter.GetRecordCount
        Try
            SetFillParameters(locationID, userID)
            ' GetInternalRecordCount binds the arguments directly. SetFillParameters only records
            ' them for later Fill calls made without location and user.
            Return GetInternalRecordCount(locationID, userID)
        Finally
            Cleanup()
        End Try
    End Function

#End Region

#Region " GetInternalRecordCount "

    Private Function GetInternalRecordCount(ByVal locationID As Int32, ByVal userID As Int32) As Int32

        connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
        Dim m_WhereString As String
        ' The local m_WhereString hides the field of the same name, so the count leaves that field
        ' untouched. Filter text comes before the location and user conditions, as in
        ' executePrivate.
        m_WhereString = " WHERE " & filterString & "  (T1.[LocationID] = ?) AND (T1.[UserID] = ?)"

        ' No ORDER BY is added, since order does not change a count.
        scmdbuf = "SELECT COUNT(*) FROM ([ProviderDetails] T1 INNER JOIN [HealthFund] T2 ON T2.[HealthFundGUID] = T1.[HealthFundGUID])" & m_WhereString & "  "
        cmProviderDetailsSelect1 = connDefault.GetNewCommand(scmdbuf, False)
        If cmProviderDetailsSelect1.IDbCommand.Parameters.Count = 0 Then
            cmProviderDetailsSelect1.IDbCommand.Parameters.Add(New SqlCeParameter("LocationID", SqlDbType.Int))
            cmProviderDetailsSelect1.IDbCommand.Parameters.Add(New SqlCeParameter("UserID", SqlDbType.Int))
        End If
        cmProviderDetailsSelect1.SetParameter(0, locationID)
        cmProviderDetailsSelect1.SetParameter(1, userID)
        cmProviderDetailsSelect1.ErrorMask = cmProviderDetailsSelect1.ErrorMask Or Deklarit.Data.ErrorMask.NoRecordOnFetch
        ProviderDetailsSelect1 = cmProviderDetailsSelect1.FetchData()
        ' A NULL count is reported as 0.
        If ProviderDetailsSelect1.IsDBNull(0) Then
            m_RecordCount = 0
        Else
            m_RecordCount = ProviderDetailsSelect1.GetInt32(0)
        End If
        ProviderDetailsSelect1.Close()

        Return m_RecordCount

    End Function

#End Region

#Region " Fill "

#Region " Fill(ByVal dataSet As DataSet) "

    ''' <summary>
    ''' A typed set is filled in place. Any other DataSet gets its rows through a new typed set
    ''' merged into it. Both paths need fillDataParameters from an earlier call.
    ''' </summary>
    Overridable Overloads Function Fill(ByVal dataSet As System.Data.DataSet) As System.Int32 Implements System.Data.IDataAdapter.Fill, IInvoicePrint4DataAdapter.Fill

        If dataSet Is Nothing Then
            Throw New ArgumentNullException("dataSet")
        End If
        Me.InvoicePrint4Set = TryCast(dataSet, InvoicePrint4DataSet)

        If Not (Me.InvoicePrint4Set Is Nothing) Then
            Return Fill(Me.InvoicePrint4Set)
        Else

            Me.InvoicePrint4Set = New InvoicePrint4DataSet
            Fill(Me.InvoicePrint4Set)
            ' Merge copies the ProviderDetails table and its rows into the caller's set. The 0
            ' returned does not count them.
            dataSet.Merge(Me.InvoicePrint4Set)

            Return 0
        End If

    End Function

#End Region
#Region " FillPage(ByVal dataSet As DataSet, ByVal startRow As Integer, ByVal maxRows As Integer) "

    Overridable Overloads Function FillPage(ByVal dataSet As System.Data.DataSet, ByVal startRow As System.Int32, ByVal maxRows As System.Int32) As System.Int32 Implements IInvoicePrint4DataAdapter.FillPage

        If dataSet Is Nothing Then
            Throw New ArgumentNullException("dataSet")
        End If
        Me.InvoicePrint4Set = TryCast(dataSet, InvoicePrint4DataSet)

        If Not (Me.InvoicePrint4Set Is Nothing) Then
            Return FillPage(Me.InvoicePrint4Set, startRow, maxRows)
        Else

            Me.InvoicePrint4Set = New InvoicePrint4DataSet
            FillPage(Me.InvoicePrint4Set, startRow, maxRows)
            dataSet.Merge(Me.InvoicePrint4Set)

            Return 0
        End If

    End Function

#End Region
#Region " Fill(ByVal dataSet As InvoicePrint4DataSet) "

    ''' <summary>
    ''' Reuses location and user from an earlier call by parsing their stored values back to Int32.
    ''' With no earlier call the parameters do not exist, and ArgumentException is thrown.
    ''' </summary>
    Overridable Overloads Function Fill(ByVal dataSet As InvoicePrint4DataSet) As Int32 Implements IInvoicePrint4DataAdapter.Fill

        If Not (fillDataParameters Is Nothing) Then
            Fill(dataSet, Int32.Parse(fillDataParameters(0).Value.ToString), Int32.Parse(fillDataParameters(1).Value.ToString))
        Else
            Throw New ArgumentException
        End If
        Return 0

    End Function

#End Region
#Region " FillPage(ByVal dataSet As InvoicePrint4DataSet, ByVal startrow As Integer, ByVal maxrows As Integer) "

    ''' <summary>
    ''' Same reuse of stored location and user as Fill above, with startRow and maxRows passed
    ''' through.
    ''' </summary>
    Overridable Overloads Function FillPage(ByVal dataSet As InvoicePrint4DataSet, ByVal startRow As Int32, ByVal maxRows As Int32) As Int32 Implements IInvoicePrint4DataAdapter.FillPage

        If Not (fillDataParameters Is Nothing) Then
            FillPage(dataSet, Int32.Parse(fillDataParameters(0).Value.ToString), Int32.Parse(fillDataParameters(1).Value.ToString), startRow, maxRows)
        Else
            Throw New ArgumentException
        End If

        Return 0

    End Function

#End Region

#End Region

#Region " executePrivate "
    ''' <summary>
    ''' Needs connDefault, the two bound values, orderString and InvoicePrint4Set to be set first,
    ''' as the typed Fill and FillPage do.
    ''' </summary>
    Public Sub executePrivate(ByVal startRow As Integer, ByVal maxRows As Integer)

        Dim RowCount As Integer

        ' Same WHERE text as the count query, so the two select the same rows.
        m_WhereString = " WHERE " & filterString & "  (T1.[LocationID] = ?) AND (T1.[UserID] = ?)"

        scmdbuf = "SELECT T1.[LocationID], T1.[UserID], T1.[ProviderDetailsGUID], T1.[HealthFundGUID], T1.[ProviderNumber], T2.[HealthFund] FROM ([ProviderDetails] T1 INNER JOIN [HealthFund] T2 ON T2.[HealthFundGUID] = T1.[HealthFundGUID])" & m_WhereString & " " & orderString & "  "
        cmProviderDetailsSelect2 = connDefault.GetNewCommand(scmdbuf, False)
        If cmProviderDetailsSelect2.IDbCommand.Parameters.Count = 0 Then
            cmProviderDetailsSelect2.IDbCommand.Parameters.Add(New SqlCeParameter("LocationID", SqlDbType.Int))
            cmProviderDetailsSelect2.IDbCommand.Parameters.Add(New SqlCeParameter("UserID", SqlDbType.Int))
        End If
        cmProviderDetailsSelect2.SetParameter(0, AV8Locatio)
        cmProviderDetailsSelect2.SetParameter(1, AV9UserID)
        cmProviderDetailsSelect2.ErrorMask = cmProviderDetailsSelect2.ErrorMask Or Deklarit.Data.ErrorMask.NoRecordOnFetch
        ' The read loop takes values from the current row before calling Read. After FetchData,
        ' the reader therefore stands on the first row, and HasMoreRows tells whether that row
        ' exists.
        ProviderDetailsSelect2 = cmProviderDetailsSelect2.FetchData()

        ' Skip start rows
        While cmProviderDetailsSelect2.HasMoreRows AndAlso startRow > 0
            startRow = startRow - 1
            cmProviderDetailsSelect2.HasMoreRows = ProviderDetailsSelect2.Read
        End While

        ' Read data
        RowCount = 0
        ' RowCount is tested against maxRows only for equality. So -1 is never reached and every
        ' remaining row is read, while 0 reads none.
        While cmProviderDetailsSelect2.HasMoreRows AndAlso RowCount <> maxRows
            ' Each getter sets its ByRef flag when the column is NULL. The IIf calls below turn
            ' those flags into DBNull in the row.
            m_LocationID = dsDefault.Db.GetInt32(ProviderDetailsSelect2, 0, m__LocationIDIsNull)
            m_UserID = dsDefault.Db.GetInt32(ProviderDetailsSelect2, 1, m__UserIDIsNull)
            m_ProviderDetailsGUID = dsDefault.Db.GetGuidNE(ProviderDetailsSelect2, 2, m__ProviderDetailsGUIDIsNull)
            m_HealthFundGUID = dsDefault.Db.GetGuidNE(ProviderDetailsSelect2, 3, m__HealthFundGUIDIsNull)
            m_ProviderNumber = dsDefault.Db.GetString(ProviderDetailsSelect2, 4, m__ProviderNumberIsNull)
            m_HealthFund = dsDefault.Db.GetString(ProviderDetailsSelect2, 5, m__HealthFundIsNull)
            m_HealthFund = dsDefault.Db.GetString(ProviderDetailsSelect2, 5, m__HealthFundIsNull)
            rowProviderDetails = Me.InvoicePrint4Set.ProviderDetails.NewProviderDetailsRow
            rowProviderDetails.Item("LocationID") = IIf(m__LocationIDIsNull, System.Convert.DBNull, m_LocationID)
            rowProviderDetails.Item("UserID") = IIf(m__UserIDIsNull, System.Convert.DBNull, m_UserID)
            rowProviderDetails.Item("ProviderDetailsGUID") = IIf(m__ProviderDetailsGUIDIsNull, System.Convert.DBNull, m_ProviderDetailsGUID)
            rowProviderDetails.Item("HealthFundGUID") = IIf(m__HealthFundGUIDIsNull, System.Convert.DBNull, m_HealthFundGUID)
            rowProviderDetails.Item("ProviderNumber") = IIf(m__ProviderNumberIsNull, System.Convert.DBNull, m_ProviderNumber)
            rowProviderDetails.Item("HealthFund") = IIf(m__HealthFundIsNull, System.Convert.DBNull, m_HealthFund)
            AddRowProviderdetails()
            RowCount = RowCount + 1
            cmProviderDetailsSelect2.HasMoreRows = ProviderDetailsSelect2.Read
        End While

        ProviderDetailsSelect2.Close()
        Cleanup()

    End Sub
#End Region

#Region " Cleanup "


    Protected Sub Cleanup()
        dsDefault.Dispose()
    End Sub
#End Region

#Region " AddRow "
    ''' <summary>
    ''' AcceptChanges marks each new row Unchanged, so the set does not report the loaded rows as
    ''' pending inserts.
    ''' </summary>
    Private Sub AddRowProviderdetails()
        Me.InvoicePrint4Set.ProviderDetails.AddProviderDetailsRow(rowProviderDetails)
        rowProviderDetails.AcceptChanges()
    End Sub

#End Region

#Region " Filter "
    ''' <summary>
    ''' Setting Filter recomputes filterString. Both the count and row queries splice it in ahead of
    ''' their location and user conditions.
    ''' </summary>
    Public Property Filter() As String Implements IInvoicePrint4DataAdapter.Filter
        Get
            Return Me.filterCondition
        End Get
        Set(ByVal Value As String)
            Me.filterCondition = Value
            Me.filterString = QueryHelper.AddFilterString(filterCondition)
        End Set
    End Property
#End Region

#Region " Initialize Orders "

    Private Sub Init_order_Providerdetails()
        Order = New ArrayList
        ' The default order is LocationID ascending. Replacing Order before a Fill changes that
        ' Fill's ORDER BY.
        Order.Add(New OrderAttribute(Attribute.LocationID, True))
    End Sub

#End Region

#Region " Attribute Names "

    Public Shared Function GetAttributeName(ByVal attribute As Attribute) As String
        Return attributeNames(attribute)
    End Function

#End Region

#Region " Initialize Instance Variables "

    ''' <summary>
    ''' Clears the bound values and row buffers left by an earlier call, so no value carries over
    ''' into the next read.
    ''' </summary>
    Private Sub Initialize()
        resManager = Deklarit.Utils.ResourceManager.Instance
        resourceManagerTables = New System.Resources.ResourceManager("Tables", System.Reflection.Assembly.GetExecutingAssembly)

        AV8Locatio = 0
        AV9UserID = 0

        scmdbuf = ""
        m_WhereString = ""

        m_RecordCount = 0

        m__LocationIDIsNull = False
        m_LocationID = 0
        m__UserIDIsNull = False
        m_UserID = 0
        m__ProviderDetailsGUIDIsNull = False
        m_ProviderDetailsGUID = Guid.Empty
        m__HealthFundGUIDIsNull = False
        m_HealthFundGUID = Guid.Empty
        m__ProviderNumberIsNull = False
        m_ProviderNumber = ""
        m__HealthFundIsNull = False
        m_HealthFund = ""
        ' A transaction set explicitly is kept. Otherwise the one in the named thread slot is
        ' used, and if that slot is empty, Transaction stays Nothing.
        If Transaction Is Nothing Then
            Transaction = System.Threading.Thread.GetData(System.Threading.Thread.GetNamedDataSlot(DeklaritTransaction.TransactionSlotName))
        End If
    End Sub

#End Region

End Class

#End Region

End Namespace
#End If
