' Reads one client's referrals into the Referral table of a dpClientReferralsDataSet, with an
' inner join to Client for FriendlyClientID and PreferredName and a left join to Referrers whose
' first and last names are combined into ReferrerFullName. Callers may set Filter, Order and
' Transaction, then call Fill or FillPage with an explicit client GUID or with the one stored
' through GetFillParameters and SetFillParameters, or call GetRecordCount for the total. Each fill
' runs Initialize, gets a connection from dsDefault, stores the arguments, rebuilds the order
' strings and hands off to executePrivate. executePrivate builds the SELECT, skips startRow rows,
' copies up to maxRows rows and disposes the store. Update always throws, and all of this works
' through shared instance fields.
Option Explicit On
Imports vellaLix.MPBF
Imports System.Data
Imports System.Data.SqlClient
Imports System.Resources
Imports System.Reflection
Imports System.Threading
Imports Deklarit.Data


Namespace MPBF.SQL
Public Class dpClientReferralsDataAdapter
    Implements System.Data.IDataAdapter
    Implements IdpClientReferralsDataAdapter
    
    'Declaration of Enumeration
    Public Enum Attribute
        ''' <summary>
        ''' Member values index attributeNames, so the order must match; the referrer name columns
        ''' have no member here and so cannot be used as sort keys.
        ''' </summary>
        ReferralGUID
        ClientGUID
        ReferralDate
        ReferralDurationNoOfVisits
        EAPReferralQtyUsed
        EAPReferralNumber
        IsCurrentReferral
        ReferrerGUID
        FriendlyClientID
        PreferredName
    End Enum
    
    ''' <summary>
    ''' T1 aliases Referral and T2 aliases Client in this adapter's queries; the Referrers alias T3
    ''' has no entry.
    ''' </summary>
    Private Shared attributeNames() As String = New String() {"T1.[ReferralGUID]", "T1.[ClientGUID]", "T1.[ReferralDate]", "T1.[ReferralDurationNoOfVisits]", "T1.[EAPReferralQtyUsed]", "T1.[EAPReferralNumber]", "T1.[IsCurrentReferral]", "T1.[ReferrerGUID]", "T2.[FriendlyClientID]", "T2.[PreferredName]"}
    
    ''' <summary>
    ''' Target dataset for executePrivate and AddRowReferral, assigned by every Fill and FillPage
    ''' overload.
    ''' </summary>
    Private dpClientReferralsSet As dpClientReferralsDataSet
    ''' <summary>
    ''' Passed to GetReadWriteConnection; Initialize fills it from the thread's data slot only when
    ''' it is Nothing.
    ''' </summary>
    Private daCurrentTransaction As IDbTransaction
    Private filterCondition As String
    ''' <summary>
    ''' Built by QueryHelper.AddFilterString in the Filter setter and placed directly in front of
    ''' the client condition in both the count and the select.
    ''' </summary>
    Private filterString As String
    Private filterStringCond As String
    'Order string by ascending
    Private orderString As String
    'Order string by descending
    Private reverseOrderString As String
    'ArrayList that contains the order,
    Private orderArray As ArrayList
    Private fillDataParameters() As SqlParameter
    ''' <summary>
    ''' Row being assembled in executePrivate before AddRowReferral adds it.
    ''' </summary>
    Private rowReferral As dpClientReferralsDataSet.ReferralRow
    Private m_RecordCount As Integer
    Private m_ReferralDurationNoOfVisits As Integer
    Private m_EAPReferralQtyUsed As Integer
    Private scmdbuf As String
    Private m_WhereString As String
    Private m_ReferralDate As Date
    Private AV8ClientG As System.Guid
    ''' <summary>
    ''' Each flag is set by its column's reader getter; True makes the matching row column DBNull.
    ''' </summary>
    Private m__ReferralGUIDIsNull As Boolean
    Private m__ClientGUIDIsNull As Boolean
    Private m__ReferralDateIsNull As Boolean
    Private m__ReferralDurationNoOfVisitsIsNull As Boolean
    Private m__EAPReferralQtyUsedIsNull As Boolean
    Private m__EAPReferralNumberIsNull As Boolean
    Private m__IsCurrentReferralIsNull As Boolean
    Private m_IsCurrentReferral As Boolean
    Private m__ReferrerGUIDIsNull As Boolean
    Private m__FriendlyClientIDIsNull As Boolean
    Private m__PreferredNameIsNull As Boolean
    ''' <summary>
    ''' Both referrer name flags come from the left join, so both are True when no Referrers row
    ''' matches.
    ''' </summary>
    Private m__ReferrerLastNameIsNull As Boolean
    Private m__ReferrerFirstNameIsNull As Boolean
    Private m_EAPReferralNumber As String
    Private m_FriendlyClientID As String
    Private m_PreferredName As String
    Private m_ReferrerLastName As String
    Private m_ReferrerFirstName As String
    ''' <summary>
    ''' Not read from a column; computed per row and left as "" unless both referrer names are
    ''' present.
    ''' </summary>
    Private m_ReferrerFullName As String
    Private m_ReferralGUID As System.Guid
    Private m_ClientGUID As System.Guid
    Private m_ReferrerGUID As System.Guid
    ''' <summary>
    ''' Cleanup calls Dispose on this store after every fill and count, and the next call asks it
    ''' for a connection again.
    ''' </summary>
    Private dsDefault As New DataStore(New SqlServer2005Handler(), "System.Data.SqlClient", Configuration.ConnectionString, DeklaritTransaction.TransactionSlotName)
    Private resourceManager As ResourceManager
    Private resourceManagerTables As ResourceManager
    Private connDefault As ReadWriteConnection
    Private cmReferralSelect1 As ReadWriteCommand
    Private ReferralSelect1 As IDataReader
    Private cmReferralSelect2 As ReadWriteCommand
    Private ReferralSelect2 As IDataReader

    ''' <summary>
    ''' Installs the default order and builds both order strings; each fill rebuilds them from
    ''' Order.
    ''' </summary>
    Sub New()
        Init_order_Referral()
        orderString = GetOrderString(Order, True)
        reverseOrderString = GetOrderString(Order, False)
    End Sub

    ''' <summary>
    ''' Set before a fill or count to run inside an existing transaction.
    ''' </summary>
    Property Transaction() As IDbTransaction
        Get
            Return daCurrentTransaction
        End Get

        Set(ByVal Value As IDbTransaction)
            daCurrentTransaction = Value
        End Set
    End Property

    ''' <summary>
    ''' Holds OrderAttribute items; setting it to Nothing makes the next fill throw in
    ''' GetOrderString.
    ''' </summary>
    Property [Order]() As ArrayList
        Get
            Return orderArray
        End Get
        Set(ByVal Value As ArrayList)
            orderArray = Value
        End Set
    End Property

    ''' <summary>
    ''' A key gets no DESC when its flag equals AscendingOrder. With keys ReferralDate (Ascending
    ''' False) then FriendlyClientID (Ascending True) and AscendingOrder True, the result is " ORDER
    ''' BY  T1.[ReferralDate] DESC,  T2.[FriendlyClientID]". An empty list returns "".
    ''' </summary>
    Shared Function GetOrderString(ByVal ListOrder As ArrayList, ByVal AscendingOrder As Boolean) As String
        Dim attr As dpClientReferralsDataAdapter.OrderAttribute
        Dim resString As String
        Dim prefix As String
        resString = ""
        prefix = ""
        If ListOrder.Count > 0 Then
            prefix = " ORDER BY "
        End If
        For Each attr In ListOrder
            If attr.OrderAttributeAscending = AscendingOrder Then
                resString = resString & prefix & " " & attr.OrderAttributeString
            Else
                resString = resString & prefix & " " & attr.OrderAttributeString & " DESC"
            End If
            prefix = ", "
        Next
        Return resString
    End Function

    ''' <summary>
    ''' The getter returns Passthrough every time.
    ''' </summary>
    Property MissingMappingAction() As MissingMappingAction Implements IDataAdapter.MissingMappingAction
        Get
            Return MissingMappingAction.Passthrough
        End Get

        Set(ByVal Value As MissingMappingAction)
            ' readonly
        End Set
    End Property

    Property MissingSchemaAction() As MissingSchemaAction Implements IDataAdapter.MissingSchemaAction
        Get
            Return MissingSchemaAction.Ignore
        End Get

        Set(ByVal Value As MissingSchemaAction)
            ' readonly
        End Set
    End Property

    ''' <summary>
    ''' A new empty collection is returned on every get, so nothing added to it is kept.
    ''' </summary>
    ReadOnly Property TableMappings() As ITableMappingCollection Implements System.Data.IDataAdapter.TableMappings
        Get
            Dim tableMappingsCollection As New System.Data.Common.DataTableMappingCollection()
            Return tableMappingsCollection
        End Get
    End Property

    ''' <summary>
    ''' Does not query the database; it returns the dataset's current tables, and an empty array
    ''' when there are none.
    ''' </summary>
    Overridable Function FillSchema(ByVal dataSet As DataSet, ByVal schemaType As SchemaType) As DataTable() Implements IDataAdapter.FillSchema
        Dim additionalSchemaTables(dataSet.Tables.Count - 1) As System.Data.DataTable
        dataSet.Tables.CopyTo(additionalSchemaTables, 0)
        Return additionalSchemaTables
    End Function

    ''' <summary>
    ''' Every call throws; the adapter only reads.
    ''' </summary>
    Overridable Function Update(ByVal dataSet As DataSet) As Integer Implements IDataAdapter.Update
        Throw New InvalidOperationException()
    End Function

    ''' <summary>
    ''' Built once with no value; later calls return the same array, so a value assigned through it
    ''' is what the parameterless Fill uses.
    ''' </summary>
    Overridable Function GetFillParameters() As IDataParameter() Implements IDataAdapter.GetFillParameters
        If fillDataParameters Is Nothing Then
            Dim prmClientGUID As SqlParameter = New SqlParameter("@ClientGUID", SqlDbType.UniqueIdentifier)
            fillDataParameters = New SqlParameter(0) {prmClientGUID}
        End If
        Return fillDataParameters
    End Function

    ''' <summary>
    ''' Creates the array when needed, then overwrites element 0 on every call.
    ''' </summary>
    Private Sub SetFillParameters(ByVal clientGUID As System.Guid)
        If fillDataParameters Is Nothing Then
            GetFillParameters()
        End If
        fillDataParameters(0).Value = clientGUID
    End Sub

    ''' <summary>
    ''' Initialize runs before the connection is requested because it may install the thread's
    ''' transaction; executePrivate(0, -1) adds every row because the counter never reaches -1.
    ''' </summary>
    Overridable Overloads Function Fill(ByVal dataSet As dpClientReferralsDataSet, ByVal clientGUID As System.Guid) As Integer Implements IdpClientReferralsDataAdapter.Fill
        Initialize()

        Try
            connDefault = Me.dsDefault.GetReadWriteConnection(daCurrentTransaction)
            dpClientReferralsSet = dataSet
            SetFillParameters(clientGUID)
            AV8ClientG = clientGUID
            orderString = GetOrderString(Order, True)
            reverseOrderString = GetOrderString(Order, False)
            executePrivate(0, -1)
        Finally
            Cleanup()
        End Try
        Return 0
    End Function

    ''' <summary>
    ''' Example: startRow 5 and maxRows 5 add the sixth to tenth ordered referrals; maxRows 0 adds
    ''' none.
    ''' </summary>
    Overridable Overloads Function FillPage(ByVal dataSet As dpClientReferralsDataSet, ByVal clientGUID As System.Guid, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IdpClientReferralsDataAdapter.FillPage
        Initialize()

        Try
            connDefault = Me.dsDefault.GetReadWriteConnection(daCurrentTransaction)
            dpClientReferralsSet = dataSet
            SetFillParameters(clientGUID)
            AV8ClientG = clientGUID
            orderString = GetOrderString(Order, True)
            reverseOrderString = GetOrderString(Order, False)
            executePrivate(startRow, maxRows)
        Finally
            Cleanup()
        End Try
        Return 0
    End Function

    ''' <summary>
    ''' Stores the GUID for later parameterless fills and runs Cleanup in Finally even when the
    ''' count fails.
    ''' </summary>
    Overridable Function GetRecordCount(ByVal clientGUID As System.Guid) As Integer Implements IdpClientReferralsDataAdapter.GetRecordCount
        Try
            SetFillParameters(clientGUID)
            Return Me.GetInternalRecordCount(clientGUID)
        Finally
            Cleanup()
        End Try
    End Function

    ''' <summary>
    ''' Does not call Initialize, so only a Transaction set earlier or picked up by a previous fill
    ''' applies.
    ''' </summary>
    Private Function GetInternalRecordCount(ByVal clientGUID As System.Guid) As Integer
        connDefault = Me.dsDefault.GetReadWriteConnection(daCurrentTransaction)
        Dim params As String = " WHERE " & filterString & "  T1.[ClientGUID] = @ClientGUID"
        ' This count uses the same joins and Filter text as the select, so it counts every
        ' referral of the client that has a matching Client row and passes the Filter.
        scmdbuf = "SELECT COUNT(*) FROM (([Referral] T1 INNER JOIN [Client] T2 ON T2.[ClientGUID] = T1.[ClientGUID]) LEFT JOIN [Referrers] T3 ON T3.[ReferrerGUID] = T1.[ReferrerGUID])" & params & "  "
        cmReferralSelect1 = connDefault.GetNewCommand(scmdbuf, False)
        ' @ClientGUID is added only when the command comes back with no parameters, then bound by
        ' position 0.
        If cmReferralSelect1.IDbCommand.Parameters.Count = 0 Then
            cmReferralSelect1.IDbCommand.Parameters.Add(New SqlParameter("@ClientGUID", SqlDbType.UniqueIdentifier))
        End If
        cmReferralSelect1.SetParameter(0, clientGUID)
        cmReferralSelect1.ErrorMask = cmReferralSelect1.ErrorMask Or CType(1, ErrorMask)
        ReferralSelect1 = cmReferralSelect1.FetchData()
        ' The single COUNT value is read straight after FetchData; DBNull is reported as 0.
        If ReferralSelect1.IsDBNull(0) Then
            m_RecordCount = 0
        Else
            m_RecordCount = ReferralSelect1.GetInt32(0)
        End If
        ReferralSelect1.Close()
        Return m_RecordCount
    End Function

    ''' <summary>
    ''' A typed dataset is delegated directly; any other DataSet receives a new typed set filled and
    ''' merged into it. Both paths need a stored client GUID and return 0.
    ''' </summary>
    Overridable Overloads Function Fill(ByVal dataSet As System.Data.DataSet) As Integer Implements System.Data.IDataAdapter.Fill, IdpClientReferralsDataAdapter.Fill
        dpClientReferralsSet = TryCast(dataSet, dpClientReferralsDataSet)
        If Not (dpClientReferralsSet Is Nothing) Then
            Return Fill(dpClientReferralsSet)
        Else
            dpClientReferralsSet = New dpClientReferralsDataSet
            Fill(dpClientReferralsSet)
            dataSet.Merge(dpClientReferralsSet)
            Return 0
        End If
    End Function

    ''' <summary>
    ''' Same dispatch as Fill(DataSet), passing startRow and maxRows through.
    ''' </summary>
    Overridable Overloads Function FillPage(ByVal dataSet As DataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IdpClientReferralsDataAdapter.FillPage
        dpClientReferralsSet = TryCast(dataSet, dpClientReferralsDataSet)
        If Not (dpClientReferralsSet Is Nothing) Then
            Return FillPage(dpClientReferralsSet, startRow, maxRows)
        Else
            dpClientReferralsSet = New dpClientReferralsDataSet
            FillPage(dpClientReferralsSet, startRow, maxRows)
            dataSet.Merge(dpClientReferralsSet)
            Return 0
        End If
    End Function

    ''' <summary>
    ''' Rebuilds the GUID from the stored parameter's string form; ArgumentException when the array
    ''' was never created, and a NullReferenceException when it exists but its value was never
    ''' assigned.
    ''' </summary>
    Overridable Overloads Function Fill(ByVal dataSet As dpClientReferralsDataSet) As Integer Implements IdpClientReferralsDataAdapter.Fill
        If Not (fillDataParameters Is Nothing) Then
            Fill(dataSet, New System.Guid(fillDataParameters(0).Value.ToString))
        Else
            Throw New ArgumentException()
        End If
        Return 0
    End Function

    ''' <summary>
    ''' Same as the parameterless Fill, with paging passed through.
    ''' </summary>
    Overridable Overloads Function FillPage(ByVal dataSet As dpClientReferralsDataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IdpClientReferralsDataAdapter.FillPage
        If Not (fillDataParameters Is Nothing) Then
            FillPage(dataSet, New System.Guid(fillDataParameters(0).Value.ToString), startRow, maxRows)
        Else
            Throw New ArgumentException()
        End If
        Return 0
    End Function

    ''' <summary>
    ''' Relies on connDefault, dpClientReferralsSet, AV8ClientG and orderString having been set by a
    ''' Fill or FillPage; the SELECT returns 12 columns, the last two from the left-joined Referrers
    ''' table.
    ''' </summary>
    Sub executePrivate(ByVal startRow As Integer, ByVal maxRows As Integer)
        m_WhereString = " WHERE " & filterString & "  T1.[ClientGUID] = @ClientGUID"
        scmdbuf = "SELECT T1.[ReferralGUID], T1.[ClientGUID], T1.[ReferralDate], T1.[ReferralDurationNoOfVisits], T1.[EAPReferralQtyUsed], T1.[EAPReferralNumber], T1.[IsCurrentReferral], T1.[ReferrerGUID], T2.[FriendlyClientID], T2.[PreferredName], T3.[ReferrerLastName], T3.[ReferrerFirstName] FROM (([Referral] T1 INNER JOIN [Client] T2 ON T2.[ClientGUID] = T1.[ClientGUID]) LEFT JOIN [Referrers] T3 ON T3.[ReferrerGUID] = T1.[ReferrerGUID])" & m_WhereString & " " & orderString & "  "
        cmReferralSelect2 = connDefault.GetNewCommand(scmdbuf, False)
        If cmReferralSelect2.IDbCommand.Parameters.Count = 0 Then
            cmReferralSelect2.IDbCommand.Parameters.Add(New SqlParameter("@ClientGUID", SqlDbType.UniqueIdentifier))
        End If
        cmReferralSelect2.SetParameter(0, AV8ClientG)
        cmReferralSelect2.ErrorMask = cmReferralSelect2.ErrorMask Or CType(1, ErrorMask)
        ReferralSelect2 = cmReferralSelect2.FetchData()
        Dim index As Integer
        ' Each Read skips one row; if the rows run out first, HasMoreRows is False and nothing is
        ' added below.
        While cmReferralSelect2.HasMoreRows And startRow > 0
            startRow = startRow - 1
            cmReferralSelect2.HasMoreRows = ReferralSelect2.Read()
        End While
        index = 0
        ' Stops when index equals maxRows, so -1 reads to the end and 0 adds nothing.
        While cmReferralSelect2.HasMoreRows And index <> maxRows
            ' Indexes follow the SELECT list; each getter returns the value and sets its IsNull
            ' flag by reference.
            m_ReferralGUID = dsDefault.Db.GetGuidNE(ReferralSelect2, 0, m__ReferralGUIDIsNull)
            m_ClientGUID = dsDefault.Db.GetGuidNE(ReferralSelect2, 1, m__ClientGUIDIsNull)
            m_ReferralDate = dsDefault.Db.GetDateTime(ReferralSelect2, 2, m__ReferralDateIsNull)
            m_ReferralDurationNoOfVisits = dsDefault.Db.GetInt32(ReferralSelect2, 3, m__ReferralDurationNoOfVisitsIsNull)
            m_EAPReferralQtyUsed = dsDefault.Db.GetInt32(ReferralSelect2, 4, m__EAPReferralQtyUsedIsNull)
            m_EAPReferralNumber = dsDefault.Db.GetString(ReferralSelect2, 5, m__EAPReferralNumberIsNull)
            m_IsCurrentReferral = dsDefault.Db.GetBoolean(ReferralSelect2, 6, m__IsCurrentReferralIsNull)
            m_ReferrerGUID = dsDefault.Db.GetGuidNE(ReferralSelect2, 7, m__ReferrerGUIDIsNull)
            m_FriendlyClientID = dsDefault.Db.GetString(ReferralSelect2, 8, m__FriendlyClientIDIsNull)
            m_PreferredName = dsDefault.Db.GetString(ReferralSelect2, 9, m__PreferredNameIsNull)
            m_ReferrerLastName = dsDefault.Db.GetString(ReferralSelect2, 10, m__ReferrerLastNameIsNull)
            m_ReferrerFirstName = dsDefault.Db.GetString(ReferralSelect2, 11, m__ReferrerFirstNameIsNull)
            m_FriendlyClientID = dsDefault.Db.GetString(ReferralSelect2, 8, m__FriendlyClientIDIsNull)
            m_PreferredName = dsDefault.Db.GetString(ReferralSelect2, 9, m__PreferredNameIsNull)
            m_ReferrerLastName = dsDefault.Db.GetString(ReferralSelect2, 10, m__ReferrerLastNameIsNull)
            m_ReferrerFirstName = dsDefault.Db.GetString(ReferralSelect2, 11, m__ReferrerFirstNameIsNull)
            ' Both names must be non-null: first name A and last name B give "A B", while a
            ' missing Referrers row or either null name gives "".
            If Not (m__ReferrerFirstNameIsNull = True) AndAlso Not (m__ReferrerLastNameIsNull = True) Then
                m_ReferrerFullName = m_ReferrerFirstName + " " + m_ReferrerLastName
            Else
                m_ReferrerFullName = ""
            End If
            ' Creates a detached row with the Referral table's schema.
            rowReferral = dpClientReferralsSet.Referral.NewReferralRow()
            rowReferral("ReferralGUID") = IIf((m__ReferralGUIDIsNull = True), Convert.DBNull, m_ReferralGUID)
            rowReferral("ClientGUID") = IIf((m__ClientGUIDIsNull = True), Convert.DBNull, m_ClientGUID)
            rowReferral("ReferralDate") = IIf((m__ReferralDateIsNull = True), Convert.DBNull, m_ReferralDate)
            rowReferral("ReferralDurationNoOfVisits") = IIf((m__ReferralDurationNoOfVisitsIsNull = True), Convert.DBNull, m_ReferralDurationNoOfVisits)
            rowReferral("EAPReferralQtyUsed") = IIf((m__EAPReferralQtyUsedIsNull = True), Convert.DBNull, m_EAPReferralQtyUsed)
            rowReferral("EAPReferralNumber") = IIf((m__EAPReferralNumberIsNull = True), Convert.DBNull, m_EAPReferralNumber)
            rowReferral("IsCurrentReferral") = IIf((m__IsCurrentReferralIsNull = True), Convert.DBNull, m_IsCurrentReferral)
            rowReferral("ReferrerGUID") = IIf((m__ReferrerGUIDIsNull = True), Convert.DBNull, m_ReferrerGUID)
            ' Set through the typed property with a string that is never DBNull, unlike the
            ' flag-driven columns.
            rowReferral.ReferrerFullName = m_ReferrerFullName
            rowReferral("FriendlyClientID") = IIf((m__FriendlyClientIDIsNull = True), Convert.DBNull, m_FriendlyClientID)
            rowReferral("PreferredName") = IIf((m__PreferredNameIsNull = True), Convert.DBNull, m_PreferredName)
            ' Added first, then counted toward maxRows.
            AddRowReferral()
            index = index + 1
            cmReferralSelect2.HasMoreRows = ReferralSelect2.Read()
        End While
        ' Closes the reader before the DataStore is disposed.
        ReferralSelect2.Close()
        Cleanup()
    End Sub

    Protected Sub Cleanup()
        dsDefault.Dispose()
    End Sub

    ''' <summary>
    ''' AcceptChanges marks the row Unchanged, so these rows are not reported as pending inserts.
    ''' </summary>
    Private Sub AddRowReferral()
        dpClientReferralsSet.Referral.AddReferralRow(rowReferral)
        rowReferral.AcceptChanges()
    End Sub

    ''' <summary>
    ''' The getter returns the raw text; the setter derives filterString, which is concatenated into
    ''' the SQL text.
    ''' </summary>
    Property Filter() As String Implements IdpClientReferralsDataAdapter.Filter
        Get
            Return filterCondition
        End Get
        Set(ByVal Value As String)
            filterCondition = Value
            filterString = QueryHelper.AddFilterString(filterCondition)
        End Set
    End Property

    ''' <summary>
    ''' Default order: ReferralDate descending, newest referral first.
    ''' </summary>
    Private Sub Init_order_Referral()
        [Order] = New ArrayList
        [Order].Add(New OrderAttribute(Attribute.ReferralDate, False))
    End Sub

    'Declaration of an orderAttribute subclass
    Public Class OrderAttribute
        ''' <summary>
        ''' Each OrderAttribute is one sort key whose OrderAttributeString is copied from
        ''' attributeNames at construction.
        ''' </summary>
        Public OrderAttributeName As Attribute
        Public OrderAttributeAscending As Boolean
        Public OrderAttributeString As String
        'This constructor will help programmer to define custom order
        Public Sub New(ByVal orderAttributeName As Attribute, ByVal orderAttributeAscending As Boolean)
            Me.OrderAttributeName = orderAttributeName
            Me.OrderAttributeAscending = orderAttributeAscending
            ' The enum value indexes attributeNames; a value outside 0 to 9 throws
            ' IndexOutOfRangeException.
            Me.OrderAttributeString = dpClientReferralsDataAdapter.attributeNames(CType(Me.OrderAttributeName, Integer))
        End Sub
        ''' <summary>
        ''' This overload always makes the key ascending.
        ''' </summary>
        Public Sub New(ByVal orderAttributeName As Attribute)
            Me.OrderAttributeName = orderAttributeName
            Me.OrderAttributeAscending = True
            Me.OrderAttributeString = dpClientReferralsDataAdapter.attributeNames(CType(Me.OrderAttributeName, Integer))
        End Sub
    End Class

    ''' <summary>
    ''' Example: GetAttributeName(Attribute.PreferredName) returns "T2.[PreferredName]".
    ''' </summary>
    Shared Function GetAttributeName(ByVal attribute As Attribute) As String
        Return dpClientReferralsDataAdapter.attributeNames(CType(attribute, Integer))
    End Function

    ''' <summary>
    ''' Resets every query and per-row field so nothing from a previous call carries into this one.
    ''' </summary>
    Private Sub Initialize()
        resourceManager = Deklarit.Utils.ResourceManager.Instance
        resourceManagerTables = New ResourceManager("Tables", Assembly.GetExecutingAssembly())
        AV8ClientG = System.Guid.Empty
        scmdbuf = ""
        m_WhereString = ""
        m_RecordCount = 0
        m__ReferralGUIDIsNull = False
        m_ReferralGUID = System.Guid.Empty
        m__ClientGUIDIsNull = False
        m_ClientGUID = System.Guid.Empty
        m__ReferralDateIsNull = False
        m_ReferralDate = Date.MinValue
        m__ReferralDurationNoOfVisitsIsNull = False
        m_ReferralDurationNoOfVisits = 0
        m__EAPReferralQtyUsedIsNull = False
        m_EAPReferralQtyUsed = 0
        m__EAPReferralNumberIsNull = False
        m_EAPReferralNumber = ""
        m__IsCurrentReferralIsNull = False
        m_IsCurrentReferral = False
        m__ReferrerGUIDIsNull = False
        m_ReferrerGUID = System.Guid.Empty
        m__FriendlyClientIDIsNull = False
        m_FriendlyClientID = ""
        m__PreferredNameIsNull = False
        m_PreferredName = ""
        m__ReferrerLastNameIsNull = False
        m_ReferrerLastName = ""
        m__ReferrerFirstNameIsNull = False
        m_ReferrerFirstName = ""
        m_ReferrerFullName = ""
        If Transaction Is Nothing Then
            ' Takes whatever is stored on this thread under
            ' DeklaritTransaction.TransactionSlotName, leaving Transaction Nothing when the slot
            ' is empty; a transaction set explicitly is never replaced.
            Transaction = CType(Thread.GetData(Thread.GetNamedDataSlot(DeklaritTransaction.TransactionSlotName)), IDbTransaction)
        End If
    End Sub

End Class

End Namespace
