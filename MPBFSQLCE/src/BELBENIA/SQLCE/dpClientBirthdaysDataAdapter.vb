' Reads living clients whose birthday (the month and day of DateOfBirth) falls in a start-to-end
' range from a SQL Server Compact database, and loads them into the Client table of a
' dpClientBirthdaysDataSet as one typed row per client. The Fill and FillPage overloads store the
' range in the fill parameters and the AV fields. They then call executePrivate, which builds the
' SELECT text with a WHERE clause chosen by comparing the start and end months and walks the
' reader with optional paging. For each client it also runs two queries on Appointments, one for
' the attended count and one for the last appointment date. GetRecordCount builds the same WHERE
' clause around COUNT(*), and every query uses the connection taken from dsDefault, which Cleanup
' disposes after each call.
Imports System.Data.SqlServerCe
Imports System.Data
Imports Deklarit.Data
Imports Deklarit.Utils
Imports System.Resources
Imports System.Reflection

Imports vellaLix.BELBENIA
Namespace MPBF.SQLCE

''' <summary>
''' Implements the IDataAdapter members only as far as a read-only adapter needs: Update throws and
''' the mapping and schema settings are fixed. Per-call state such as the range, the current row and
''' the cursors lives in fields, so overlapping fills on one instance would share that state.
''' </summary>
Public Class dpClientBirthdaysDataAdapter
    Implements IDataAdapter
    Implements IdpClientBirthdaysDataAdapter


    ''' <summary>
    ''' Copy of the birthday range for the current fill. executePrivate reads these fields rather
    ''' than taking parameters, so Fill and FillPage must set them before calling it. Initialize
    ''' resets all four to 0.
    ''' </summary>
    Private AV8StartMo As Integer
    Private AV9StartDa As Integer
    Private AV10EndMon As Integer
    Private AV11EndDay As Integer
    ''' <summary>
    ''' Target set for the current fill; executePrivate adds its rows to this set's Client table.
    ''' </summary>
    Private dpClientBirthdaysSet As dpClientBirthdaysDataSet
    Private scmdbuf As String
    Private sWhereString As String
    ''' <summary>
    ''' Transaction passed to GetReadWriteConnection. When none is set, Initialize takes one from
    ''' the thread's named data slot.
    ''' </summary>
    Private daCurrentTransaction As IDbTransaction
    Private filterCondition As String
    Private filterString As String
    Private filterStringCond As String
    Private orderString As String
    Private reverseOrderString As String
    ''' <summary>
    ''' List of OrderAttribute items that GetOrderString turns into ORDER BY text. It starts empty,
    ''' so by default no ORDER BY is added.
    ''' </summary>
    Private orderArray As ArrayList
    ''' <summary>
    ''' Created lazily by GetFillParameters with four Int parameters in the order start month, start
    ''' day, end month, end day. The parameterless Fill overloads parse their values back from these
    ''' positions.
    ''' </summary>
    Private fillDataParameters() As SqlCeParameter
    ''' <summary>
    ''' Row being built for the current reader record; AddRowClient adds it to the set.
    ''' </summary>
    Private rowClient As dpClientBirthdaysDataSet.ClientRow

    ''' <summary>
    ''' One sort key: the column, its direction, and the bracketed column text looked up from
    ''' attributeNames by the enum's index.
    ''' </summary>
    Public Class OrderAttribute
        Public OrderAttributeName As Attribute
        Public OrderAttributeAscending As Boolean
        Public OrderAttributeString As String
        Public Sub New(ByVal orderAttributeName As Attribute, ByVal orderAttributeAscending As Boolean)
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

    ''' <summary>
    ''' The enum values index attributeNames, so adding or reordering members needs the same change
    ''' in that array.
    ''' </summary>
    Public Enum Attribute
        ClientGUID
        DateOfBirth
        Deceased
        ClientPractitionerID
        FriendlyClientID
        PreferredName
    End Enum

    ' holds the attributes names, the index matches the enum index (dpClientBirthdaysDataAdapter.attribute)
    Private Shared attributeNames() As String = {"[ClientGUID]", "[DateOfBirth]", "[Deceased]", "[ClientPractitionerID]", "[FriendlyClientID]", "[PreferredName]"}

    Public Property Transaction() As IDbTransaction
        Get
            Return Me.daCurrentTransaction
        End Get
        Set(ByVal Value As IDbTransaction)
            Me.daCurrentTransaction = Value
        End Set
    End Property

    ''' <summary>
    ''' Result of the last COUNT(*) query, or 0 when the database returns NULL.
    ''' </summary>
    Private m_RecordCount As Integer

    ''' <summary>
    ''' Each value field has a matching IsNull flag filled by the reader getters. The flag decides
    ''' whether the row column gets the value or DBNull.
    ''' </summary>
    Private m__ClientGUIDIsNull As Boolean
    Private m_ClientGUID As System.Guid

    Private m__DateOfBirthIsNull As Boolean
    Private m_DateOfBirth As System.DateTime

    Private m__DeceasedIsNull As Boolean
    Private m_Deceased As Boolean

    Private m__ClientPractitionerIDIsNull As Boolean
    Private m_ClientPractitionerID As Integer

    Private m__FriendlyClientIDIsNull As Boolean
    Private m_FriendlyClientID As String

    Private m__PreferredNameIsNull As Boolean
    Private m_PreferredName As String

    Private m__AppointmentQtyOnLoadIsNull As Boolean
    Private m_AppointmentQtyOnLoad As Integer

    Private m__LastNameIsNull As Boolean
    Private m_LastName As String

    Private m__FirstNameIsNull As Boolean
    Private m_FirstName As String

    ''' <summary>
    ''' Neither of these comes from the Client table: AppointmentsAttended comes from
    ''' GetAppointmentsAttended0, and AppointmentQty is computed for each row.
    ''' </summary>
    Private m_AppointmentsAttended As Integer
    Private m_AppointmentQty As Integer

    Private m__AppointmentsAttendedIsNull As Boolean
    Private m_LastAppointmentDate As System.DateTime

    Private m_ClientFirstLastName As String

    Private m_ClientAge As Integer

    ''' <summary>
    ''' Last results of GetLastAppointmentDate0 and GetAppointmentsAttended0. Each is reset to its
    ''' default at the start of its call.
    ''' </summary>
    Private X38Appoint As System.DateTime
    Private Gx_cnt As Integer

    ''' <summary>
    ''' Fill and FillPage read this list every time they rebuild orderString and reverseOrderString,
    ''' so changing it between calls changes the sort of the next fill.
    ''' </summary>
    Property Order() As ArrayList
        Get
            Return Me.orderArray
        End Get
        Set(ByVal Value As ArrayList)
            Me.orderArray = Value
        End Set
    End Property

    ''' <summary>
    ''' Builds ORDER BY text from the list. With DateOfBirth ascending, PreferredName descending and
    ''' AscendingOrder True it returns " ORDER BY  [DateOfBirth],  [PreferredName] DESC". With
    ''' AscendingOrder False it returns " ORDER BY  [DateOfBirth] DESC,  [PreferredName]", which is
    ''' the reverse sort.
    ''' </summary>
    Public Shared Function GetOrderString(ByVal ListOrder As ArrayList, ByVal AscendingOrder As Boolean) As String
        Dim sOrderString As String
        Dim currentAttribute As OrderAttribute
        Dim orderString As String = ""
        Dim connectSign As String = ""
        ' An empty list yields an empty string, which executePrivate treats as no ORDER BY.
        If ListOrder.Count > 0 Then
            connectSign = " ORDER BY "
        End If
        For Each currentAttribute In ListOrder
            ' When AscendingOrder is False the flag test is inverted. Ascending keys then get DESC
            ' and descending keys don't, which reverses the whole order.
            If currentAttribute.OrderAttributeAscending = AscendingOrder Then
                orderString = orderString & connectSign & " " & currentAttribute.OrderAttributeString
            Else
                orderString = orderString & connectSign & " " & currentAttribute.OrderAttributeString & " DESC"
            End If
            ' Every key after the first is joined with a comma.
            connectSign = ", "
        Next
        sOrderString = orderString
        Return sOrderString
    End Function

    ' order for Client
    Private Sub Init_order_Client()
        Order = New ArrayList
    End Sub

    ''' <summary>
    ''' Looks up the bracketed column text by the enum's index.
    ''' </summary>
    Public Shared Function GetAttributeName(ByVal attribute As Attribute) As String
        Return attributeNames(attribute)
    End Function

    ''' <summary>
    ''' Created once per adapter instance with the configured connection string and the transaction
    ''' slot name. Cleanup disposes it at the end of every fill and count.
    ''' </summary>
    Private dsDefault As New DataStore(New SqlCeHandler(), Configuration.ConnectionString, DeklaritTransaction.TransactionSlotName)
    Private resourceManager As System.Resources.ResourceManager
    Private resourceManagerTables As System.Resources.ResourceManager


    Private connDefault As ReadWriteConnection

    'Declared cursors
    Private cmClientSelect1 As ReadWriteCommand
    ''' <summary>
    ''' ClientSelect1 carries the COUNT(*) result of GetInternalRecordCount, and ClientSelect2 the
    ''' main SELECT of executePrivate. The two Appointments readers serve GetLastAppointmentDate0
    ''' and GetAppointmentsAttended0.
    ''' </summary>
    Private ClientSelect1 As IDataReader

    Private cmClientSelect2 As ReadWriteCommand
    Private ClientSelect2 As IDataReader

    Private cmAppointmentsSelect1 As ReadWriteCommand
    Private AppointmentsSelect1 As IDataReader

    Private cmAppointmentsSelect2 As ReadWriteCommand
    Private AppointmentsSelect2 As IDataReader

    #Region " Constructors "
    ''' <summary>
    ''' Builds the initial order strings from the empty Order list, so both start as empty strings.
    ''' Fill and FillPage rebuild them before each query.
    ''' </summary>
    Public Sub New()
        Init_order_Client()
        orderString = GetOrderString(Order, True)
        reverseOrderString = GetOrderString(Order, False)
    End Sub
    #End Region

    ''' <summary>
    ''' Fixed at Passthrough; the setter ignores its value.
    ''' </summary>
    Public Property MissingMappingAction() As System.Data.MissingMappingAction Implements System.Data.IDataAdapter.MissingMappingAction
        Get
            Return System.Data.MissingMappingAction.Passthrough
        End Get
        Set(ByVal Value As System.Data.MissingMappingAction)
        End Set
    End Property
    
    ''' <summary>
    ''' Fixed at Ignore; the setter ignores its value.
    ''' </summary>
    Public Property MissingSchemaAction() As System.Data.MissingSchemaAction Implements System.Data.IDataAdapter.MissingSchemaAction
        Get
            Return System.Data.MissingSchemaAction.Ignore
        End Get
        Set(ByVal Value As System.Data.MissingSchemaAction)
        End Set
    End Property
    
    ''' <summary>
    ''' Returns a new empty collection on each call, so mappings added to it are not kept.
    ''' </summary>
    Public ReadOnly Property TableMappings() As System.Data.ITableMappingCollection Implements System.Data.IDataAdapter.TableMappings
        Get
            Return New System.Data.Common.DataTableMappingCollection
        End Get
    End Property
    
    ''' <summary>
    ''' Reads nothing from the database; it returns the tables already in the given DataSet, in
    ''' their current order.
    ''' </summary>
    Public Overridable Function FillSchema(ByVal dataSet As System.Data.DataSet, ByVal schemaType As System.Data.SchemaType) As System.Data.DataTable() Implements System.Data.IDataAdapter.FillSchema
        Dim currentFillSchema(dataSet.Tables.Count - 1) As DataTable
        dataSet.Tables.CopyTo(currentFillSchema, 0)
        Return currentFillSchema
    End Function
    
    ''' <summary>
    ''' Always throws, since this adapter only reads.
    ''' </summary>
    Public Overridable Function Update(ByVal dataSet As System.Data.DataSet) As Integer Implements System.Data.IDataAdapter.Update
        Throw New InvalidOperationException
    End Function
    
    ''' <summary>
    ''' Creates the four parameters once and returns the same array on later calls. Values a caller
    ''' sets on them therefore persist and feed the parameterless Fill and FillPage overloads.
    ''' </summary>
    Public Overridable Function GetFillParameters() As IDataParameter() Implements System.Data.IDataAdapter.GetFillParameters
        If fillDataParameters Is Nothing Then
            Dim parameter1 As New SqlCeParameter("StartMonth", SqlDbType.Int)
            Dim parameter2 As New SqlCeParameter("StartDay", SqlDbType.Int)
            Dim parameter3 As New SqlCeParameter("EndMonth", SqlDbType.Int)
            Dim parameter4 As New SqlCeParameter("EndDay", SqlDbType.Int)
            fillDataParameters = New SqlCeParameter(){parameter1, parameter2, parameter3, parameter4}
        End If
        Return fillDataParameters
    End Function
    
    ''' <summary>
    ''' Stores the range in the parameter array, creating the array first if needed. The SQL does
    ''' not bind these values; it has the numbers written into its text.
    ''' </summary>
    Private Sub SetFillParameters(ByVal startMonth As Integer, ByVal startDay As Integer, ByVal endMonth As Integer, ByVal endDay As Integer)
        If fillDataParameters Is Nothing Then
            GetFillParameters()
        End If
        fillDataParameters(0).Value = startMonth
        fillDataParameters(1).Value = startDay
        fillDataParameters(2).Value = endMonth
        fillDataParameters(3).Value = endDay
    End Sub
    
    ''' <summary>
    ''' Runs the full birthday query. Initialize must come first, because it resets the AV fields
    ''' and per-row state and picks up the thread's transaction. The range is then copied into the
    ''' AV fields that executePrivate reads. A maxRows of -1 never equals the read count, so every
    ''' matching row is loaded. Returns 0 rather than a row count.
    ''' </summary>
    Public Overridable Function Fill(ByVal dataSet As dpClientBirthdaysDataSet, ByVal startMonth As Integer, ByVal startDay As Integer, ByVal endMonth As Integer, ByVal endDay As Integer) As Integer Implements IdpClientBirthdaysDataAdapter.Fill
        Initialize()
        Try
            connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
            Me.dpClientBirthdaysSet = dataSet
            SetFillParameters(startMonth, startDay, endMonth, endDay)
            AV8StartMo = startMonth
            AV9StartDa = startDay
            AV10EndMon = endMonth
            AV11EndDay = endDay
            ' Load order where needed
            orderString = GetOrderString(Order, True)
            reverseOrderString = GetOrderString(Order, False)
            executePrivate(0, -1)
        Finally
            ' Disposes dsDefault even when the query throws.
            Cleanup()
        End Try

        Fill = 0
    End Function

    ''' <summary>
    ''' Same as Fill but passes a paging window. For startRow 20 and maxRows 10, the first 20
    ''' matching rows are skipped and the next 10 are added, or fewer if the reader runs out.
    ''' </summary>
    Public Overridable Function FillPage(ByVal dataSet As dpClientBirthdaysDataSet, ByVal startMonth As Integer, ByVal startDay As Integer, ByVal endMonth As Integer, ByVal endDay As Integer, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IdpClientBirthdaysDataAdapter.FillPage
        Initialize()
        Try
            connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
            Me.dpClientBirthdaysSet = dataSet
            SetFillParameters(startMonth, startDay, endMonth, endDay)
            AV8StartMo = startMonth
            AV9StartDa = startDay
            AV10EndMon = endMonth
            AV11EndDay = endDay
            ' Load order where needed
            orderString = GetOrderString(Order, True)
            reverseOrderString = GetOrderString(Order, False)
            executePrivate(startRow, maxRows)
        Finally
            Cleanup()
        End Try
        FillPage = 0
    End Function

    ''' <summary>
    ''' Does not call Initialize, so it uses whatever Transaction is already set. It also stores the
    ''' range in the fill parameters, which later parameterless fills will reuse.
    ''' </summary>
    Public Overridable Function GetRecordCount(ByVal startMonth As Integer, ByVal startDay As Integer, ByVal endMonth As Integer, ByVal endDay As Integer) As Integer Implements IdpClientBirthdaysDataAdapter.GetRecordCount
        Try
            SetFillParameters(startMonth, startDay, endMonth, endDay)
            Return GetInternalRecordCount(startMonth, startDay, endMonth, endDay)
        Finally
            Cleanup()
        End Try
    End Function
    
    ''' <summary>
    ''' Builds the same WHERE text as executePrivate around COUNT(*). A change to the range logic
    ''' must be made in both places for counts and pages to agree.
    ''' </summary>
    Private Function GetInternalRecordCount(ByVal startMonth As Integer, ByVal startDay As Integer, ByVal endMonth As Integer, ByVal endDay As Integer) As Integer
        connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

        scmdbuf = "SELECT COUNT(*) FROM [Client]"
        sWhereString = ""
        
        ' Same month: both month tests collapse to one month and the day is bounded on both sides.
        ' For 5/3 to 5/9 this keeps May 3 through May 9; with startDay above endDay nothing
        ' matches.
        If (startMonth = endMonth) Then
            ' Only one of the three month comparisons can hold, so sWhereString is still empty
            ' here and in the next branch, and the form without a leading "and" is the one that
            ' runs.
            If String.Compare("".TrimEnd(New Char() {" "c}), sWhereString.TrimEnd(New Char() {" "c}), False, System.Globalization.CultureInfo.CurrentCulture) <> 0 Then
                sWhereString = sWhereString & " and ([Deceased] = 0 and ( DATEPART( mm,[DateOfBirth]) = " & StringUtil.Str(startMonth, 5, 0) & " and DATEPART( mm,[DateOfBirth]) = " & StringUtil.Str(endMonth, 5, 0) & " and DATEPART( dd,[DateOfBirth]) >= " & StringUtil.Str(startDay, 5, 0) & " and DATEPART( dd,[DateOfBirth]) <= " & StringUtil.Str(endDay, 5, 0) & "))"
            Else
                sWhereString = sWhereString & " ([Deceased] = 0 and ( DATEPART( mm,[DateOfBirth]) = " & StringUtil.Str(startMonth, 5, 0) & " and DATEPART( mm,[DateOfBirth]) = " & StringUtil.Str(endMonth, 5, 0) & " and DATEPART( dd,[DateOfBirth]) >= " & StringUtil.Str(startDay, 5, 0) & " and DATEPART( dd,[DateOfBirth]) <= " & StringUtil.Str(endDay, 5, 0) & "))"
            End If
        End If
        
        ' Start month before end month. AND binds tighter than OR, grouped as described in the
        ' matching branch of executePrivate.
        If (startMonth < endMonth) Then
            If String.Compare("".TrimEnd(New Char() {" "c}), sWhereString.TrimEnd(New Char() {" "c}), False, System.Globalization.CultureInfo.CurrentCulture) <> 0 Then
                sWhereString = sWhereString & " and ([Deceased] = 0 and ( DATEPART( mm,[DateOfBirth]) >= " & StringUtil.Str(startMonth, 5, 0) & " and DATEPART( mm,[DateOfBirth]) <= " & StringUtil.Str(endMonth, 5, 0) & " and ( ( DATEPART( dd,[DateOfBirth]) >= " & StringUtil.Str(startDay, 5, 0) & " and DATEPART( dd,[DateOfBirth]) <= 31 and DATEPART( mm,[DateOfBirth]) >= " & StringUtil.Str(startMonth, 5, 0) & " and DATEPART( mm,[DateOfBirth]) < " & StringUtil.Str(endMonth, 5, 0) & ") or ( DATEPART( mm,[DateOfBirth]) > " & StringUtil.Str(startMonth, 5, 0) & " and DATEPART( mm,[DateOfBirth]) < " & StringUtil.Str(endMonth, 5, 0) & ") or ( DATEPART( dd,[DateOfBirth]) <= " & StringUtil.Str(endDay, 5, 0) & ") and DATEPART( dd,[DateOfBirth]) >= 1 and DATEPART( mm,[DateOfBirth]) > " & StringUtil.Str(startMonth, 5, 0) & " and DATEPART( mm,[DateOfBirth]) <= " & StringUtil.Str(endMonth, 5, 0) & ")))"
            Else
                sWhereString = sWhereString & " ([Deceased] = 0 and ( DATEPART( mm,[DateOfBirth]) >= " & StringUtil.Str(startMonth, 5, 0) & " and DATEPART( mm,[DateOfBirth]) <= " & StringUtil.Str(endMonth, 5, 0) & " and ( ( DATEPART( dd,[DateOfBirth]) >= " & StringUtil.Str(startDay, 5, 0) & " and DATEPART( dd,[DateOfBirth]) <= 31 and DATEPART( mm,[DateOfBirth]) >= " & StringUtil.Str(startMonth, 5, 0) & " and DATEPART( mm,[DateOfBirth]) < " & StringUtil.Str(endMonth, 5, 0) & ") or ( DATEPART( mm,[DateOfBirth]) > " & StringUtil.Str(startMonth, 5, 0) & " and DATEPART( mm,[DateOfBirth]) < " & StringUtil.Str(endMonth, 5, 0) & ") or ( DATEPART( dd,[DateOfBirth]) <= " & StringUtil.Str(endDay, 5, 0) & ") and DATEPART( dd,[DateOfBirth]) >= 1 and DATEPART( mm,[DateOfBirth]) > " & StringUtil.Str(startMonth, 5, 0) & " and DATEPART( mm,[DateOfBirth]) <= " & StringUtil.Str(endMonth, 5, 0) & ")))"
            End If
        End If
        
        ' Range that wraps past December: it keeps the start month from startDay on, any later
        ' month, any month before endMonth, and the end month up to endDay. For 12/20 to 1/10 this
        ' keeps December 20-31 and January 1-10; for 11/25 to 2/5 it keeps December and January
        ' whole.
        If (startMonth > endMonth) Then
            sWhereString = sWhereString & " ([Deceased] = 0 and ( ( DATEPART( mm,[DateOfBirth]) = " & StringUtil.Str(startMonth, 5, 0) & " and DATEPART( dd,[DateOfBirth]) >= " & StringUtil.Str(startDay, 5, 0) & ") or DATEPART( mm,[DateOfBirth]) > " & StringUtil.Str(startMonth, 5, 0) & " or DATEPART( mm,[DateOfBirth]) < " & StringUtil.Str(endMonth, 5, 0) & " or ( DATEPART( mm,[DateOfBirth]) = " & StringUtil.Str(endMonth, 5, 0) & " and DATEPART( dd,[DateOfBirth]) <= " & StringUtil.Str(endDay, 5, 0) & ")))"
        End If

        ' Exactly one of =, < and > holds for two integers, so the WHERE text is never empty and
        ' is always appended.
        If String.Compare("".TrimEnd(New Char() {" "c}), sWhereString.TrimEnd(New Char() {" "c}), False, System.Globalization.CultureInfo.CurrentCulture) <> 0 Then
            scmdbuf = scmdbuf & " WHERE " & sWhereString
        End If
        
        cmClientSelect1 = connDefault.GetNewCommand(scmdbuf, False)
        cmClientSelect1.ErrorMask = cmClientSelect1.ErrorMask Or ErrorMask.ErrorNoRecord
        ClientSelect1 = cmClientSelect1.FetchData()
        ' A NULL count is read as 0.
        If ClientSelect1.IsDBNull(0) Then
            m_RecordCount = 0
        Else
            m_RecordCount = ClientSelect1.GetInt32(0)
        End If
        ClientSelect1.Close()
        GetInternalRecordCount = m_RecordCount
    End Function

    ''' <summary>
    ''' Returns the typed overload's result for a typed set, and 0 after merging otherwise. Either
    ''' way the fill parameters must be set beforehand, or the typed overload throws.
    ''' </summary>
    Public Overridable Function Fill(ByVal dataSet As System.Data.DataSet) As Integer Implements System.Data.IDataAdapter.Fill, IdpClientBirthdaysDataAdapter.Fill
        ' A DataSet of another type is filled through a new typed set and merged.
        Me.dpClientBirthdaysSet = TryCast(dataSet, dpClientBirthdaysDataSet)
        If Not dpClientBirthdaysSet Is Nothing Then
            Return Fill(Me.dpClientBirthdaysSet)
        Else
            Me.dpClientBirthdaysSet = New dpClientBirthdaysDataSet
            Fill(Me.dpClientBirthdaysSet)
            dataSet.Merge(dpClientBirthdaysSet)
            Fill = 0
        End If
    End Function


    ''' <summary>
    ''' Paged form of the untyped fill. A typed set is filled directly; any other DataSet gets a new
    ''' typed set that is then merged into it.
    ''' </summary>
    Public Overridable Function FillPage(ByVal dataSet As System.Data.DataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IdpClientBirthdaysDataAdapter.FillPage

        Me.dpClientBirthdaysSet = TryCast(dataSet, dpClientBirthdaysDataSet)
        If Not dpClientBirthdaysSet Is Nothing Then
            Return FillPage(Me.dpClientBirthdaysSet, startRow, maxRows)
        Else
            Me.dpClientBirthdaysSet = New dpClientBirthdaysDataSet
            FillPage(Me.dpClientBirthdaysSet, startRow, maxRows)
            dataSet.Merge(dpClientBirthdaysSet)
            FillPage = 0
        End If
    End Function


    
    ''' <summary>
    ''' Reuses the range last stored in the fill parameters, either by SetFillParameters or by a
    ''' caller through GetFillParameters, and throws ArgumentException when no parameters exist yet.
    ''' The values are parsed back from their string form, so each must hold an integer.
    ''' </summary>
    Public Overridable Function Fill(ByVal dataSet As dpClientBirthdaysDataSet) As Integer Implements IdpClientBirthdaysDataAdapter.Fill
        If Not fillDataParameters Is Nothing Then
            Call Fill(dataSet, Integer.Parse(fillDataParameters(0).Value.ToString()), Integer.Parse(fillDataParameters(1).Value.ToString()), Integer.Parse(fillDataParameters(2).Value.ToString()), Integer.Parse(fillDataParameters(3).Value.ToString()))
        Else
            Throw New ArgumentException
        End If
        Return 0
    End Function

    ''' <summary>
    ''' Paged counterpart of the parameterless typed Fill, with the same requirement on the fill
    ''' parameters.
    ''' </summary>
    Public Overridable Function FillPage(ByVal dataSet As dpClientBirthdaysDataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IdpClientBirthdaysDataAdapter.FillPage
        If Not fillDataParameters Is Nothing Then
            Call FillPage(dataSet, Integer.Parse(fillDataParameters(0).Value.ToString()), Integer.Parse(fillDataParameters(1).Value.ToString()), Integer.Parse(fillDataParameters(2).Value.ToString()), Integer.Parse(fillDataParameters(3).Value.ToString()), startRow, maxRows)
        Else
            Throw New ArgumentException
        End If
        Return 0
    End Function


    ''' <summary>
    ''' Needs connDefault open and the AV range, dpClientBirthdaysSet and orderString set by Fill or
    ''' FillPage before it runs. The range numbers are formatted into the SQL text with
    ''' StringUtil.Str rather than passed as parameters. Deceased clients are excluded in every
    ''' branch.
    ''' </summary>
    Public Sub executePrivate(ByVal startRow As Integer, ByVal maxRows As Integer)

        scmdbuf = "SELECT [ClientGUID], [DateOfBirth], [Deceased], [ClientPractitionerID], [FriendlyClientID], [PreferredName], [AppointmentQtyOnLoad], [LastName], [FirstName] FROM [Client]"
        sWhereString = ""
        
        ' Matches a single month, with days from AV9StartDa to AV11EndDay inclusive; for example,
        ' 5/3 to 5/9.
        If (AV8StartMo = AV10EndMon) Then
            If String.Compare("".TrimEnd(New Char() {" "c}), sWhereString.TrimEnd(New Char() {" "c}), False, System.Globalization.CultureInfo.CurrentCulture) <> 0 Then
                sWhereString = sWhereString & " and ([Deceased] = 0 and ( DATEPART( mm,[DateOfBirth]) = " & StringUtil.Str(AV8StartMo, 5, 0) & " and DATEPART( mm,[DateOfBirth]) = " & StringUtil.Str(AV10EndMon, 5, 0) & " and DATEPART( dd,[DateOfBirth]) >= " & StringUtil.Str(AV9StartDa, 5, 0) & " and DATEPART( dd,[DateOfBirth]) <= " & StringUtil.Str(AV11EndDay, 5, 0) & "))"
            Else
                sWhereString = sWhereString & " ([Deceased] = 0 and ( DATEPART( mm,[DateOfBirth]) = " & StringUtil.Str(AV8StartMo, 5, 0) & " and DATEPART( mm,[DateOfBirth]) = " & StringUtil.Str(AV10EndMon, 5, 0) & " and DATEPART( dd,[DateOfBirth]) >= " & StringUtil.Str(AV9StartDa, 5, 0) & " and DATEPART( dd,[DateOfBirth]) <= " & StringUtil.Str(AV11EndDay, 5, 0) & "))"
            End If
        End If
        
        ' Across several months, for 3/15 to 6/10 the rows kept are March 15 onward, all of April
        ' and May, and June 1-10.
        If (AV8StartMo < AV10EndMon) Then
            ' sWhereString is still empty when this test runs, because the same-month branch
            ' cannot also have run, so the else form is used.
            If String.Compare("".TrimEnd(New Char() {" "c}), sWhereString.TrimEnd(New Char() {" "c}), False, System.Globalization.CultureInfo.CurrentCulture) <> 0 Then
                sWhereString = sWhereString & " and ([Deceased] = 0 and ( DATEPART( mm,[DateOfBirth]) >= " & StringUtil.Str(AV8StartMo, 5, 0) & " and DATEPART( mm,[DateOfBirth]) <= " & StringUtil.Str(AV10EndMon, 5, 0) & " and ( ( DATEPART( dd,[DateOfBirth]) >= " & StringUtil.Str(AV9StartDa, 5, 0) & " and DATEPART( dd,[DateOfBirth]) <= 31 and DATEPART( mm,[DateOfBirth]) >= " & StringUtil.Str(AV8StartMo, 5, 0) & " and DATEPART( mm,[DateOfBirth]) < " & StringUtil.Str(AV10EndMon, 5, 0) & ") or ( DATEPART( mm,[DateOfBirth]) > " & StringUtil.Str(AV8StartMo, 5, 0) & " and DATEPART( mm,[DateOfBirth]) < " & StringUtil.Str(AV10EndMon, 5, 0) & ") or ( DATEPART( dd,[DateOfBirth]) <= " & StringUtil.Str(AV11EndDay, 5, 0) & ") and DATEPART( dd,[DateOfBirth]) >= 1 and DATEPART( mm,[DateOfBirth]) > " & StringUtil.Str(AV8StartMo, 5, 0) & " and DATEPART( mm,[DateOfBirth]) <= " & StringUtil.Str(AV10EndMon, 5, 0) & ")))"
            Else
                ' SQL binds AND tighter than OR, so this reads as (first month from startDay
                ' onward) or (whole months in between) or (later months up to endDay, together with
                ' the month bounds). For 3/15 to 4/10 the first group keeps March 15-31 and the
                ' last keeps April 1-10.
                sWhereString = sWhereString & " ([Deceased] = 0 and ( DATEPART( mm,[DateOfBirth]) >= " & StringUtil.Str(AV8StartMo, 5, 0) & " and DATEPART( mm,[DateOfBirth]) <= " & StringUtil.Str(AV10EndMon, 5, 0) & " and ( ( DATEPART( dd,[DateOfBirth]) >= " & StringUtil.Str(AV9StartDa, 5, 0) & " and DATEPART( dd,[DateOfBirth]) <= 31 and DATEPART( mm,[DateOfBirth]) >= " & StringUtil.Str(AV8StartMo, 5, 0) & " and DATEPART( mm,[DateOfBirth]) < " & StringUtil.Str(AV10EndMon, 5, 0) & ") or ( DATEPART( mm,[DateOfBirth]) > " & StringUtil.Str(AV8StartMo, 5, 0) & " and DATEPART( mm,[DateOfBirth]) < " & StringUtil.Str(AV10EndMon, 5, 0) & ") or ( DATEPART( dd,[DateOfBirth]) <= " & StringUtil.Str(AV11EndDay, 5, 0) & ") and DATEPART( dd,[DateOfBirth]) >= 1 and DATEPART( mm,[DateOfBirth]) > " & StringUtil.Str(AV8StartMo, 5, 0) & " and DATEPART( mm,[DateOfBirth]) <= " & StringUtil.Str(AV10EndMon, 5, 0) & ")))"
            End If
        End If
        
        ' Wrap-around range with the same logic as in GetInternalRecordCount: for 12/20 to 1/10 it
        ' keeps December 20-31 and January 1-10.
        If (AV8StartMo > AV10EndMon) Then
            sWhereString = sWhereString & " ([Deceased] = 0 and ( ( DATEPART( mm,[DateOfBirth]) = " & StringUtil.Str(AV8StartMo, 5, 0) & " and DATEPART( dd,[DateOfBirth]) >= " & StringUtil.Str(AV9StartDa, 5, 0) & ") or DATEPART( mm,[DateOfBirth]) > " & StringUtil.Str(AV8StartMo, 5, 0) & " or DATEPART( mm,[DateOfBirth]) < " & StringUtil.Str(AV10EndMon, 5, 0) & " or ( DATEPART( mm,[DateOfBirth]) = " & StringUtil.Str(AV10EndMon, 5, 0) & " and DATEPART( dd,[DateOfBirth]) <= " & StringUtil.Str(AV11EndDay, 5, 0) & ")))"
        End If

        ' As in the count query, the WHERE text is always non-empty at this point.
        If String.Compare("".TrimEnd(New Char() {" "c}), sWhereString.TrimEnd(New Char() {" "c}), False, System.Globalization.CultureInfo.CurrentCulture) <> 0 Then
            scmdbuf = scmdbuf & " WHERE " & sWhereString
        End If
        ' Appends the ORDER BY text only when Order has keys. The text already begins with a
        ' space, so no separator is added.
        If String.Compare(orderString.TrimEnd(New Char() {" "c}), "".TrimEnd(New Char() {" "c}), False, System.Globalization.CultureInfo.CurrentCulture) <> 0 Then
            scmdbuf = scmdbuf & orderString
        End If
        
        cmClientSelect2 = connDefault.GetNewCommand(scmdbuf, False)
        cmClientSelect2.ErrorMask = cmClientSelect2.ErrorMask Or ErrorMask.ErrorNoRecord
        ClientSelect2 = cmClientSelect2.FetchData()

        ' Skips startRow records by reading past them. If the reader ends first, the fill loop
        ' adds nothing.
        While cmClientSelect2.HasMoreRows AndAlso startRow > 0
            startRow = startRow - 1
            cmClientSelect2.HasMoreRows = ClientSelect2.Read()
        End While

        Dim RecordsRead As Integer = 0
        ' Reads the current record before advancing, so FetchData is expected to leave the reader
        ' on the first row with HasMoreRows set. A maxRows of -1 is never reached, so the loop
        ' reads to the end; a maxRows of 0 reads nothing.
        While cmClientSelect2.HasMoreRows AndAlso RecordsRead <> maxRows
        
            m_ClientGUID = dsDefault.Db.GetGuidNE(ClientSelect2, 0, m__ClientGUIDIsNull)
            m_DateOfBirth = dsDefault.Db.GetDateTime(ClientSelect2, 1, m__DateOfBirthIsNull)
            m_Deceased = dsDefault.Db.GetBoolean(ClientSelect2, 2, m__DeceasedIsNull)
            m_ClientPractitionerID = dsDefault.Db.GetInt32(ClientSelect2, 3, m__ClientPractitionerIDIsNull)
            m_FriendlyClientID = dsDefault.Db.GetString(ClientSelect2, 4, m__FriendlyClientIDIsNull)
            m_PreferredName = dsDefault.Db.GetString(ClientSelect2, 5, m__PreferredNameIsNull)
            m_AppointmentQtyOnLoad = dsDefault.Db.GetInt32(ClientSelect2, 6, m__AppointmentQtyOnLoadIsNull)
            ' Last and first names are trimmed of trailing spaces before being joined into
            ' ClientFirstLastName. For example, "Ann " and "Lee  " give "Ann Lee".
            m_LastName = dsDefault.Db.GetString(ClientSelect2, 7, m__LastNameIsNull).TrimEnd(New Char() {" "c})
            m_FirstName = dsDefault.Db.GetString(ClientSelect2, 8, m__FirstNameIsNull).TrimEnd(New Char() {" "c})
            '	We will update the AppointmentQty field automatically in this server,which besides being efficient to do, it is easier to maintain
            '	as the appointment qty will depend a great deal on time(and the number of appointments that were created with the new date as they
            '	did in the past)
            m_AppointmentsAttended = GetAppointmentsAttended0(m_ClientGUID)
            ' Nothing in this class sets m__AppointmentsAttendedIsNull to True, so the sum depends
            ' only on AppointmentQtyOnLoad being present. For example, 4 attended plus 2 on load
            ' gives 6, while a NULL on-load value gives 0.
            m_AppointmentQty = 0
            If Not m__AppointmentsAttendedIsNull AndAlso Not m__AppointmentQtyOnLoadIsNull Then
                m_AppointmentQty = m_AppointmentsAttended + m_AppointmentQtyOnLoad
            End If

            ' A second query per client. A client with no appointments gets the default DateTime
            ' from GetLastAppointmentDate0.
            m_LastAppointmentDate = GetLastAppointmentDate0(m_ClientGUID)
            m_ClientFirstLastName = m_FirstName & " " & m_LastName
            If Not m__DateOfBirthIsNull Then
                ' Age from DateOfBirth to the current local time, via DateTimeUtil.Age. Rows with
                ' a NULL DateOfBirth skip this step.
                m_ClientAge = DateTimeUtil.Age(m_DateOfBirth, System.DateTime.Now)
            End If

            rowClient = dpClientBirthdaysSet.Client.NewClientRow()
            ' Nullable columns are assigned by name, getting DBNull when the reader reported NULL.
            ' The computed columns are set through typed properties.
            rowClient("ClientGUID") = IIf(m__ClientGUIDIsNull, Convert.DBNull, m_ClientGUID)
            rowClient.ClientFirstLastName = m_ClientFirstLastName
            rowClient("DateOfBirth") = IIf(m__DateOfBirthIsNull, Convert.DBNull, m_DateOfBirth)
            rowClient.ClientAge = m_ClientAge
            rowClient("Deceased") = IIf(m__DeceasedIsNull, Convert.DBNull, m_Deceased)
            rowClient("ClientPractitionerID") = IIf(m__ClientPractitionerIDIsNull, Convert.DBNull, m_ClientPractitionerID)
            rowClient.LastAppointmentDate = m_LastAppointmentDate
            rowClient.AppointmentQty = m_AppointmentQty
            rowClient("FriendlyClientID") = IIf(m__FriendlyClientIDIsNull, Convert.DBNull, m_FriendlyClientID)
            rowClient("PreferredName") = IIf(m__PreferredNameIsNull, Convert.DBNull, m_PreferredName)
            ' Adds and accepts the row, then advances the reader.
            AddRowClient()
            RecordsRead = RecordsRead + 1
            cmClientSelect2.HasMoreRows = ClientSelect2.Read()
        End While
        ClientSelect2.Close()
        ' Disposes dsDefault; Fill and FillPage call Cleanup again in their Finally blocks.
        Call Cleanup()


    End Sub
    
    ''' <summary>
    ''' Returns the latest AppointmentDate for the client. It returns the default DateTime,
    ''' DateTime.MinValue, when the client has no appointments or the maximum is NULL.
    ''' </summary>
    Protected Function GetLastAppointmentDate0(ByVal clientGUID As System.Guid) As System.DateTime
        X38Appoint = CType(Nothing, System.DateTime)


        cmAppointmentsSelect1 = connDefault.GetNewCommand("SELECT MAX([AppointmentDate]) FROM [Appointments] WHERE [ClientGUID] = ? ", False)
        ' The GUID parameter is added only when the command has none, so each client's query binds
        ' one GUID at position 0.
        If cmAppointmentsSelect1.IDbCommand.Parameters.Count = 0 Then
            cmAppointmentsSelect1.IDbCommand.Parameters.Add(New SqlCeParameter("ClientGUID", SqlDbType.UniqueIdentifier))
        End If
        cmAppointmentsSelect1.SetParameterGuid(0, clientGUID)
        cmAppointmentsSelect1.ErrorMask = cmAppointmentsSelect1.ErrorMask Or ErrorMask.ErrorNoRecord
        AppointmentsSelect1 = cmAppointmentsSelect1.FetchData()
        If cmAppointmentsSelect1.HasMoreRows Then
            If AppointmentsSelect1.IsDBNull(0) Then
                X38Appoint = CType(Nothing, System.DateTime)
            Else
                X38Appoint = AppointmentsSelect1.GetDateTime(0)
            End If

        End If
        AppointmentsSelect1.Close()


        Return X38Appoint
    End Function
    
    ''' <summary>
    ''' Counts the client's appointments with AppointmentCancelled = 0. Returns 0 when no row or a
    ''' NULL comes back.
    ''' </summary>
    Protected Function GetAppointmentsAttended0(ByVal clientGUID As System.Guid) As Integer
        Gx_cnt = 0


        cmAppointmentsSelect2 = connDefault.GetNewCommand("SELECT COUNT(*) FROM [Appointments] WHERE ( [ClientGUID] = ?) and ( [AppointmentCancelled] = 0) ", False)
        If cmAppointmentsSelect2.IDbCommand.Parameters.Count = 0 Then
            cmAppointmentsSelect2.IDbCommand.Parameters.Add(New SqlCeParameter("ClientGUID", SqlDbType.UniqueIdentifier))
        End If
        cmAppointmentsSelect2.SetParameterGuid(0, clientGUID)
        cmAppointmentsSelect2.ErrorMask = cmAppointmentsSelect2.ErrorMask Or ErrorMask.ErrorNoRecord
        AppointmentsSelect2 = cmAppointmentsSelect2.FetchData()
        If cmAppointmentsSelect2.HasMoreRows Then
            If AppointmentsSelect2.IsDBNull(0) Then
                Gx_cnt = 0
            Else
                Gx_cnt = AppointmentsSelect2.GetInt32(0)
            End If

        End If
        AppointmentsSelect2.Close()


        Return Gx_cnt
    End Function

    ''' <summary>
    ''' Disposes the shared DataStore. It runs at the end of executePrivate and in the Finally
    ''' blocks of Fill, FillPage and GetRecordCount.
    ''' </summary>
    Protected Sub Cleanup()
        dsDefault.Dispose()
    End Sub

    ''' <summary>
    ''' Calling AcceptChanges after adding leaves the row Unchanged rather than Added, so the loaded
    ''' data carries no pending inserts.
    ''' </summary>
    Private Sub AddRowClient()
        dpClientBirthdaysSet.Client.AddClientRow(rowClient)
        rowClient.AcceptChanges()
    End Sub


    ''' <summary>
    ''' Resets all per-fill state to its defaults and loads the resource managers. The transaction
    ''' is taken from the thread's named data slot only when none was set through the Transaction
    ''' property, so an explicitly set transaction takes precedence.
    ''' </summary>
    Private Sub Initialize()
        resourceManager = Deklarit.Utils.ResourceManager.Instance
        resourceManagerTables = New System.Resources.ResourceManager("Tables", Assembly.GetExecutingAssembly())
        AV8StartMo = 0
        AV9StartDa = 0
        AV10EndMon = 0
        AV11EndDay = 0
        scmdbuf = ""
        sWhereString = ""
        m_RecordCount = 0
        m__ClientGUIDIsNull = False
        m_ClientGUID = CType(Nothing, System.Guid)
        m__DateOfBirthIsNull = False
        m_DateOfBirth = CType(Nothing, System.DateTime)
        m__DeceasedIsNull = False
        m_Deceased = False
        m__ClientPractitionerIDIsNull = False
        m_ClientPractitionerID = 0
        m__FriendlyClientIDIsNull = False
        m_FriendlyClientID = ""
        m__PreferredNameIsNull = False
        m_PreferredName = ""
        m__AppointmentQtyOnLoadIsNull = False
        m_AppointmentQtyOnLoad = 0
        m__LastNameIsNull = False
        m_LastName = ""
        m__FirstNameIsNull = False
        m_FirstName = ""
        m_AppointmentsAttended = 0
        m_AppointmentQty = 0
        m__AppointmentsAttendedIsNull = False
        m_LastAppointmentDate = CType(Nothing, System.DateTime)
        m_ClientFirstLastName = ""
        m_ClientAge = 0
        X38Appoint = CType(Nothing, System.DateTime)
        Gx_cnt = 0
        If Me.Transaction Is Nothing Then
            Me.Transaction = CType(System.Threading.Thread.GetData(System.Threading.Thread.GetNamedDataSlot(DeklaritTransaction.TransactionSlotName)), IDbTransaction)
        End If
    End Sub

End Class

End Namespace
