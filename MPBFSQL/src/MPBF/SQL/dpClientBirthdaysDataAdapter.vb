' Loads living clients whose birthday falls inside a month/day window from the SQL Server Client
' table into a typed dpClientBirthdaysDataSet, and otherwise behaves as an IDataAdapter that only
' fills. Fill, FillPage and GetRecordCount take a start and end month and day, store them in
' fields, and build a WHERE clause that treats the window as wrapping past year end when the start
' month is after the end month. executePrivate then reads each client, runs two Appointments
' queries per client, derives the full name, age and total appointment count, and adds the row to
' the dataset. The Order list of OrderAttribute entries becomes ORDER BY text before each query,
' and the dsDefault store is disposed at the end of every call.
Imports MPBF
Imports DeKlaritLibrary
Imports System.Data.Common
Imports System.Resources
Imports System.Threading
Imports System.Configuration
Imports Deklarit.Data
Imports Microsoft.Practices.EnterpriseLibrary.PolicyInjection
Imports Deklarit.Security

Namespace MPBF.SQL
Public Class dpClientBirthdaysDataAdapter
	Implements IDataAdapter, IdpClientBirthdaysDataAdapter

	
	''' <summary>
	''' Target dataset for the current fill; executePrivate and AddRowClient add rows to its Client
	''' table, so a Fill overload must set it before executePrivate runs.
	''' </summary>
	Private dpClientBirthdaysSet As dpClientBirthdaysDataSet

    ''' <summary>
    ''' Transaction passed to GetReadWriteConnection; when it is Nothing, Initialize tries to take
    ''' one from the DeklaritTransaction thread slot.
    ''' </summary>
    Private daCurrentTransaction As IDbTransaction

    ''' <summary>
    ''' Starts with an empty Order list, so both order strings are empty until Order is given
    ''' entries and a Fill overload rebuilds them.
    ''' </summary>
    Public Sub New()
        Init_order_Client()
        orderString = GetOrderString(Me.Order, True)
        reverseOrderString = GetOrderString(Me.Order, False)
    End Sub

    '<summary>
    ' Gets/sets the current transaction of the data adapter.
    '</summary>
    Public Property Transaction() As IDbTransaction
        Get
            Return daCurrentTransaction
        End Get
        Set(ByVal value As IDbTransaction)
            daCurrentTransaction = value
        End Set
    End Property

    Dim filterCondition As String
    Dim filterString As String
    Dim filterStringCond As String
    ''' <summary>
    ''' Ascending and reversed ORDER BY text built by GetOrderString; Fill and FillPage rebuild both
    ''' before querying so that later changes to Order take effect.
    ''' </summary>
    Dim orderString As String
    Dim reverseOrderString As String
    Private orderArray As ArrayList
    '<summary>
    ' Gets/sets the order of the rows (by attribute).
    '</summary>
    Public Property Order() As ArrayList
        Get
            Return orderArray
        End Get
        Set(ByVal value As ArrayList)
            orderArray = value
        End Set
    End Property


    ''' <summary>
    ''' One sort key for Order: the attribute, its direction, and the qualified column text looked
    ''' up from attributeNames by the enum value.
    ''' </summary>
    Public Class OrderAttribute
        Public OrderAttributeName As Attribute
        Public OrderAttributeAscending As Boolean
        Public OrderAttributeString As String

        Public Sub New(ByVal orderAttributeName As Attribute, ByVal orderAttributeAscending As Boolean)
            Me.OrderAttributeName = orderAttributeName
            Me.OrderAttributeAscending = orderAttributeAscending
            ' attributeNames is indexed by the Attribute value, so Attribute.Deceased (2) yields
            ' "TM1.[Deceased]"; the array order must match the enum order.
            OrderAttributeString = attributeNames(orderAttributeName)
        End Sub

        ''' <summary>
        ''' Single-argument form that sorts ascending by default.
        ''' </summary>
        Public Sub New(ByVal orderAttributeName As Attribute)
            Me.OrderAttributeName = orderAttributeName
            Me.OrderAttributeAscending = True
            OrderAttributeString = attributeNames(orderAttributeName)
        End Sub
    End Class
    '<summary>
    ' Gets an order string for specific order attributes and order.
    '</summary>
    Shared Function GetOrderString(ByVal ListOrder As ArrayList, ByVal AscendingOrder As Boolean) As String
        Dim o As OrderAttribute
        Dim x, y As String

        x = ""
        y = ""
        ' An empty list returns "", which executePrivate treats as "no caller order". In that case
        ' the paged queries fall back to ClientGUID.
        If ListOrder.Count > 0 Then
            y = " ORDER BY "
        End If

        ' Worked example: with [DateOfBirth ascending, PreferredName descending] and True, the
        ' result is " ORDER BY  TM1.[DateOfBirth],  TM1.[PreferredName] DESC". With False it is "
        ' ORDER BY  TM1.[DateOfBirth] DESC,  TM1.[PreferredName]".
        For Each o In ListOrder
            If o.OrderAttributeAscending = AscendingOrder Then
                x = x + y + " " + o.OrderAttributeString
            Else
                x = x + y + " " + o.OrderAttributeString + " DESC"
            End If
            ' After the first key the prefix switches from " ORDER BY " to a comma separator.
            y = ", "
        Next
        Return (x)
    End Function
    
    Public Property MissingMappingAction As System.Data.MissingMappingAction Implements System.Data.IDataAdapter.MissingMappingAction
        Get
            ' Always reports Passthrough; the setter below discards whatever value it is given.
            Return System.Data.MissingMappingAction.Passthrough
        End Get
        Set(ByVal value As System.Data.MissingMappingAction)
        End Set
    End Property

    Public Property MissingSchemaAction As System.Data.MissingSchemaAction Implements System.Data.IDataAdapter.MissingSchemaAction
        Get
            ' Always reports Ignore; assignments are discarded.
            Return System.Data.MissingSchemaAction.Ignore
        End Get
        Set(ByVal value As System.Data.MissingSchemaAction)
        End Set
    End Property

    Public ReadOnly Property TableMappings As System.Data.ITableMappingCollection Implements System.Data.IDataAdapter.TableMappings
        Get
            ' Returns a new empty collection on each read, so mappings added by a caller are not
            ' kept.
            Dim mappings As New DataTableMappingCollection
            Return mappings
        End Get
    End Property

	''' <summary>
	''' Runs no query. It returns the tables the dataset already holds, so an empty dataset gives a
	''' zero-length array, since New DataTable(-1) {} has no elements.
	''' </summary>
	Overridable Function FillSchema(ByVal dataSet As DataSet, ByVal schemaType As SchemaType) As DataTable() Implements IDataAdapter.FillSchema
		Dim dataSets As DataTable() = New DataTable(dataSet.Tables.Count - 1) {}
		dataSet.Tables.CopyTo(dataSets, 0)
		Return dataSets
    End Function

    Overridable Function Update(ByVal dataSet As DataSet) As Integer Implements IDataAdapter.Update
        ' Writing back through this adapter is not supported; any Update call throws.
        Throw New InvalidOperationException()
    End Function

    ' Parameters for the Fill/FillPage methods

    Dim fillDataParameters() As DbParameter

    ''' <summary>
    ''' Creates the four Int32 parameters StartMonth, StartDay, EndMonth and EndDay once and caches
    ''' them. Later calls return the same array, and SetFillParameters writes values into it.
    ''' </summary>
    Overridable Function GetFillParameters() As IDataParameter() Implements IDataAdapter.GetFillParameters
        If Not (fillDataParameters Is Nothing) Then
            Return fillDataParameters
        End If

        '
        ' Retrieve the provider factory using the provider
        ' name (hardcoded to SqlClient in this case
	' and create a new DbParameter,
	' and set its name and type.
        '

        Dim factory As DbProviderFactory
        ' DbProviderFactories.GetFactory needs the SqlClient provider to be registered in the
        ' runtime configuration.
        factory = DbProviderFactories.GetFactory("System.Data.SqlClient")
        Dim StartMonthParameter As DbParameter
	    StartMonthParameter = factory.CreateParameter()
	    StartMonthParameter.ParameterName = "StartMonth"
	    StartMonthParameter.DbType = DbType.Int32
        Dim StartDayParameter As DbParameter
	    StartDayParameter = factory.CreateParameter()
	    StartDayParameter.ParameterName = "StartDay"
	    StartDayParameter.DbType = DbType.Int32
        Dim EndMonthParameter As DbParameter
	    EndMonthParameter = factory.CreateParameter()
	    EndMonthParameter.ParameterName = "EndMonth"
	    EndMonthParameter.DbType = DbType.Int32
        Dim EndDayParameter As DbParameter
	    EndDayParameter = factory.CreateParameter()
	    EndDayParameter.ParameterName = "EndDay"
	    EndDayParameter.DbType = DbType.Int32

        fillDataParameters = New DbParameter() {StartMonthParameter, StartDayParameter, EndMonthParameter, EndDayParameter}
        Return fillDataParameters
    End Function

    ''' <summary>
    ''' Stores the range in the cached parameter array, creating it on first use. The parameterless
    ''' Fill and FillPage overloads later read these values back.
    ''' </summary>
    Private Sub SetFillParameters(ByVal startMonth As Integer, ByVal startDay As Integer, ByVal endMonth As Integer, ByVal endDay As Integer)
        If Not (fillDataParameters Is Nothing) Then
        Else
            GetFillParameters()
        End If
        fillDataParameters(0).Value = startMonth
        fillDataParameters(1).Value = startDay
        fillDataParameters(2).Value = endMonth
        fillDataParameters(3).Value = endDay
    End Sub

    ''' <summary>
    ''' Fills the dataset with clients whose birthday is between startMonth/startDay and
    ''' endMonth/endDay. It always returns 0, not the number of rows added.
    ''' </summary>
    Overridable Function Fill(ByVal dataSet As dpClientBirthdaysDataSet, ByVal startMonth As Integer, ByVal startDay As Integer, ByVal endMonth As Integer, ByVal endDay As Integer) As Integer Implements IdpClientBirthdaysDataAdapter.Fill
        ' Resets every working field and picks up a thread-slot transaction before the connection
        ' is opened.
        Initialize()
        Try
            connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
            dpClientBirthdaysSet = dataSet
            SetFillParameters(startMonth, startDay, endMonth, endDay)
            ' The AV fields are what executePrivate reads to build the filter; the parameter array
            ' only serves the parameterless overloads.
            Me.AV8StartMo = startMonth
            Me.AV9StartDa = startDay
            Me.AV10EndMon = endMonth
            Me.AV11EndDay = endDay
            orderString = GetOrderString(Me.Order, True)
            reverseOrderString = GetOrderString(Me.Order, False)
        
            ' maxRows -1 means no limit: executePrivate builds the unpaged query, and the loop
            ' counter never equals -1.
            Me.executePrivate(0, -1)
            
        Finally
            ' Disposes dsDefault even when the query throws.
            Cleanup()
        End Try
            
        Return (0)
    End Function

    ''' <summary>
    ''' Same as Fill, but returns only rows startRow+1 to startRow+maxRows in the chosen order; for
    ''' example startRow 20 and maxRows 10 gives rows 21 to 30.
    ''' </summary>
    Overridable Function FillPage(ByVal dataSet As dpClientBirthdaysDataSet, ByVal startMonth As Integer, ByVal startDay As Integer, ByVal endMonth As Integer, ByVal endDay As Integer, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IdpClientBirthdaysDataAdapter.FillPage
        Initialize()
        Try
            connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
            dpClientBirthdaysSet = dataSet
            SetFillParameters(startMonth, startDay, endMonth, endDay)
            Me.AV8StartMo = startMonth
            Me.AV9StartDa = startDay
            Me.AV10EndMon = endMonth
            Me.AV11EndDay = endDay
            orderString = GetOrderString(Me.Order, True)
            reverseOrderString = GetOrderString(Me.Order, False)
        
            Me.executePrivate(startRow, maxRows)
        Finally
            Cleanup()
        End Try
        
        Return (0)
    End Function        
    
    ''' <summary>
    ''' Counts the clients that match the same birthday window as Fill, using a separate COUNT
    ''' query. It does not call Initialize, so it uses whatever transaction the Transaction property
    ''' already holds.
    ''' </summary>
    Overridable Function GetRecordCount(ByVal startMonth As Integer, ByVal startDay As Integer, ByVal endMonth As Integer, ByVal endDay As Integer) As Integer Implements IdpClientBirthdaysDataAdapter.GetRecordCount
        Dim result As Integer
        Try
            SetFillParameters(startMonth, startDay, endMonth, endDay)
            result = GetInternalRecordCount(startMonth, startDay, endMonth, endDay)
        Finally
            Cleanup()
        End Try
        Return result
    End Function

    Private Function GetInternalRecordCount(ByVal startMonth As Integer, ByVal startDay As Integer, ByVal endMonth As Integer, ByVal endDay As Integer) As Integer
        connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
        ' No table alias here, so the filter below uses bare column names instead of TM1-qualified
        ' ones.
        scmdbuf = "SELECT COUNT(*) FROM [Client]"

        ' Exactly one of the three month comparisons below is true, and the clause starts empty.
        ' As a result only one condition is appended and the " and " prefix branches are never
        ' taken.
        Me.sWhereString = ""
        ' Same-month window: the month must equal it and the day must lie between the two days.
        ' For example, 3/10 to 3/20 keeps birthdays on March 10 through March 20 of living clients
        ' (Deceased = 0).
        If startMonth = endMonth Then
            If String.Compare("".TrimEnd(" "c), Me.sWhereString.TrimEnd(" "c), False, System.Globalization.CultureInfo.CurrentCulture) <> 0 Then
                Me.sWhereString = Me.sWhereString & " and ([Deceased] = 0 and ( MONTH([DateOfBirth]) = " & Deklarit.Utils.StringUtil.Str(startMonth, 5, 0) & " and MONTH([DateOfBirth]) = " & Deklarit.Utils.StringUtil.Str(endMonth, 5, 0) & " and DAY([DateOfBirth]) >= " & Deklarit.Utils.StringUtil.Str(startDay, 5, 0) & " and DAY([DateOfBirth]) <= " & Deklarit.Utils.StringUtil.Str(endDay, 5, 0) & "))"
            Else
                Me.sWhereString = Me.sWhereString & " ([Deceased] = 0 and ( MONTH([DateOfBirth]) = " & Deklarit.Utils.StringUtil.Str(startMonth, 5, 0) & " and MONTH([DateOfBirth]) = " & Deklarit.Utils.StringUtil.Str(endMonth, 5, 0) & " and DAY([DateOfBirth]) >= " & Deklarit.Utils.StringUtil.Str(startDay, 5, 0) & " and DAY([DateOfBirth]) <= " & Deklarit.Utils.StringUtil.Str(endDay, 5, 0) & "))"
            End If
        End If
        ' Window inside one year. The month must lie between the two months, and then one of three
        ' cases must hold: in a month before the end month on or after startDay; strictly between
        ' the months; or in a month after the start month up to the end month on or before endDay.
        ' For 3/10 to 5/20, the dates 4/5 and 5/15 match, while 3/5 and 5/25 do not.
        If startMonth < endMonth Then
            If String.Compare("".TrimEnd(" "c), Me.sWhereString.TrimEnd(" "c), False, System.Globalization.CultureInfo.CurrentCulture) <> 0 Then
                Me.sWhereString = Me.sWhereString & " and ([Deceased] = 0 and ( MONTH([DateOfBirth]) >= " & Deklarit.Utils.StringUtil.Str(startMonth, 5, 0) & " and MONTH([DateOfBirth]) <= " & Deklarit.Utils.StringUtil.Str(endMonth, 5, 0) & " and ( ( DAY([DateOfBirth]) >= " & Deklarit.Utils.StringUtil.Str(startDay, 5, 0) & " and DAY([DateOfBirth]) <= 31 and MONTH([DateOfBirth]) >= " & Deklarit.Utils.StringUtil.Str(startMonth, 5, 0) & " and MONTH([DateOfBirth]) < " & Deklarit.Utils.StringUtil.Str(endMonth, 5, 0) & ") or ( MONTH([DateOfBirth]) > " & Deklarit.Utils.StringUtil.Str(startMonth, 5, 0) & " and MONTH([DateOfBirth]) < " & Deklarit.Utils.StringUtil.Str(endMonth, 5, 0) & ") or ( DAY([DateOfBirth]) <= " & Deklarit.Utils.StringUtil.Str(endDay, 5, 0) & ") and DAY([DateOfBirth]) >= 1 and MONTH([DateOfBirth]) > " & Deklarit.Utils.StringUtil.Str(startMonth, 5, 0) & " and MONTH([DateOfBirth]) <= " & Deklarit.Utils.StringUtil.Str(endMonth, 5, 0) & ")))"
            Else
                Me.sWhereString = Me.sWhereString & " ([Deceased] = 0 and ( MONTH([DateOfBirth]) >= " & Deklarit.Utils.StringUtil.Str(startMonth, 5, 0) & " and MONTH([DateOfBirth]) <= " & Deklarit.Utils.StringUtil.Str(endMonth, 5, 0) & " and ( ( DAY([DateOfBirth]) >= " & Deklarit.Utils.StringUtil.Str(startDay, 5, 0) & " and DAY([DateOfBirth]) <= 31 and MONTH([DateOfBirth]) >= " & Deklarit.Utils.StringUtil.Str(startMonth, 5, 0) & " and MONTH([DateOfBirth]) < " & Deklarit.Utils.StringUtil.Str(endMonth, 5, 0) & ") or ( MONTH([DateOfBirth]) > " & Deklarit.Utils.StringUtil.Str(startMonth, 5, 0) & " and MONTH([DateOfBirth]) < " & Deklarit.Utils.StringUtil.Str(endMonth, 5, 0) & ") or ( DAY([DateOfBirth]) <= " & Deklarit.Utils.StringUtil.Str(endDay, 5, 0) & ") and DAY([DateOfBirth]) >= 1 and MONTH([DateOfBirth]) > " & Deklarit.Utils.StringUtil.Str(startMonth, 5, 0) & " and MONTH([DateOfBirth]) <= " & Deklarit.Utils.StringUtil.Str(endMonth, 5, 0) & ")))"
            End If
        End If
        ' Year-wrapping window, for example 12/15 to 1/10. It matches December on or after the
        ' 15th, any month after 12 (none), any month before 1 (none), or January up to the 10th.
        If startMonth > endMonth Then
            Me.sWhereString = Me.sWhereString & " ([Deceased] = 0 and ( ( MONTH([DateOfBirth]) = " & Deklarit.Utils.StringUtil.Str(startMonth, 5, 0) & " and DAY([DateOfBirth]) >= " & Deklarit.Utils.StringUtil.Str(startDay, 5, 0) & ") or MONTH([DateOfBirth]) > " & Deklarit.Utils.StringUtil.Str(startMonth, 5, 0) & " or MONTH([DateOfBirth]) < " & Deklarit.Utils.StringUtil.Str(endMonth, 5, 0) & " or ( MONTH([DateOfBirth]) = " & Deklarit.Utils.StringUtil.Str(endMonth, 5, 0) & " and DAY([DateOfBirth]) <= " & Deklarit.Utils.StringUtil.Str(endDay, 5, 0) & ")))"
        End If
        ' The WHERE keyword is added only when a clause was built.
        If String.Compare("".TrimEnd(" "c), Me.sWhereString.TrimEnd(" "c), False, System.Globalization.CultureInfo.CurrentCulture) <> 0 Then
            scmdbuf = scmdbuf + " WHERE " + Me.sWhereString
        End If

        cmClientSelect1 = connDefault.GetCommand(scmdbuf, False)
        cmClientSelect1.ErrorMask = cmClientSelect1.ErrorMask Or ErrorMask.DK_EM_EOFEXCEPTION
        ClientSelect1 = cmClientSelect1.FetchData()
        ' A NULL count is reported as 0; the result is also kept in m_RecordCount.
        If ClientSelect1.IsDBNull(0) Then
            Me.m_RecordCount = 0
        Else
            Me.m_RecordCount = ClientSelect1.GetInt32(0)
        End If
        ClientSelect1.Close()
        Return (Me.m_RecordCount)
    End Function        

    ''' <summary>
    ''' IDataAdapter entry point. A typed dataset is filled directly. Any other dataset gets a new
    ''' typed dataset filled with the stored range, which is then merged into the caller's dataset,
    ''' so the tables appear there under the typed schema.
    ''' </summary>
    Overridable Function Fill(ByVal dataSet As DataSet) As Integer Implements IDataAdapter.Fill, IdpClientBirthdaysDataAdapter.Fill
	    dpClientBirthdaysSet = TryCast(dataSet, dpClientBirthdaysDataSet)
	    If Not (dpClientBirthdaysSet Is Nothing) Then
		    Return Fill(dpClientBirthdaysSet)
	    Else
		    dpClientBirthdaysSet = New dpClientBirthdaysDataSet
		    Fill(dpClientBirthdaysSet)
		    dataSet.Merge(dpClientBirthdaysSet)
		    Return 0
	    End If
    End Function

    ''' <summary>
    ''' Paged counterpart of the untyped Fill, following the same typed-or-merge rule.
    ''' </summary>
    Overridable Function FillPage(ByVal dataSet As DataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IdpClientBirthdaysDataAdapter.FillPage
	    dpClientBirthdaysSet = TryCast(dataSet, dpClientBirthdaysDataSet)
	    If Not (dpClientBirthdaysSet Is Nothing) Then
		    Return FillPage(dpClientBirthdaysSet, startRow, maxRows)
	    Else
		    dpClientBirthdaysSet = New dpClientBirthdaysDataSet
		    FillPage(dpClientBirthdaysSet, startRow, maxRows)
		    dataSet.Merge(dpClientBirthdaysSet)
		    Return 0
	    End If
    End Function        
    
   ''' <summary>
   ''' Reuses the range last stored by SetFillParameters, or set by the caller on the
   ''' GetFillParameters array. If that array was never created, it throws ArgumentException.
   ''' </summary>
   Overridable Function Fill(ByVal dataSet As dpClientBirthdaysDataSet) As Integer Implements IdpClientBirthdaysDataAdapter.Fill

	If Not (fillDataParameters Is Nothing) Then
		' Values are turned back into integers with ToString and Int32.Parse, so each parameter
		' must hold a value that parses as Int32.
		Fill(dataSet, Int32.Parse(fillDataParameters(0).Value.ToString()), Int32.Parse(fillDataParameters(1).Value.ToString()), Int32.Parse(fillDataParameters(2).Value.ToString()), Int32.Parse(fillDataParameters(3).Value.ToString()))
	Else
		Throw New ArgumentException()
	End If
	Return (0)
   End Function

   ''' <summary>
   ''' Paged form of the parameterless Fill, with the same rule for the stored range.
   ''' </summary>
   Overridable Function FillPage(ByVal dataSet As dpClientBirthdaysDataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IdpClientBirthdaysDataAdapter.FillPage
	
	If Not (fillDataParameters Is Nothing) Then
		FillPage(dataSet, Int32.Parse(fillDataParameters(0).Value.ToString()), Int32.Parse(fillDataParameters(1).Value.ToString()), Int32.Parse(fillDataParameters(2).Value.ToString()), Int32.Parse(fillDataParameters(3).Value.ToString()), startRow, maxRows)
	Else
		Throw New ArgumentException()
	End If
	Return (0)
   End Function

     
   ''' <summary>
   ''' Builds the birthday filter, sort and paging into one SELECT on Client aliased as TM1. It then
   ''' streams the rows, enriches each row with appointment data, and adds it to
   ''' dpClientBirthdaysSet. It expects connDefault, the AV range fields and both order strings to
   ''' be set first.
   ''' </summary>
   Sub executePrivate(Byval startRow as Integer, ByVal maxRows as Integer)
	Me.m_WhereString = ""
	'====== begin of generated code (do not modify) ======
	Me.sWhereString = ""
	' Same three-way month split as GetInternalRecordCount, with TM1-qualified columns; the worked
	' examples there apply here too.
	If Me.AV8StartMo = Me.AV10EndMon Then
		If String.Compare("".TrimEnd(" "c), Me.sWhereString.TrimEnd(" "c), False, System.Globalization.CultureInfo.CurrentCulture) <> 0 Then
			Me.sWhereString = Me.sWhereString & " and (TM1.[Deceased] = 0 and ( MONTH(TM1.[DateOfBirth]) = " & Deklarit.Utils.StringUtil.Str(Me.AV8StartMo, 5, 0) & " and MONTH(TM1.[DateOfBirth]) = " & Deklarit.Utils.StringUtil.Str(Me.AV10EndMon, 5, 0) & " and DAY(TM1.[DateOfBirth]) >= " & Deklarit.Utils.StringUtil.Str(Me.AV9StartDa, 5, 0) & " and DAY(TM1.[DateOfBirth]) <= " & Deklarit.Utils.StringUtil.Str(Me.AV11EndDay, 5, 0) & "))"
		Else
			Me.sWhereString = Me.sWhereString & " (TM1.[Deceased] = 0 and ( MONTH(TM1.[DateOfBirth]) = " & Deklarit.Utils.StringUtil.Str(Me.AV8StartMo, 5, 0) & " and MONTH(TM1.[DateOfBirth]) = " & Deklarit.Utils.StringUtil.Str(Me.AV10EndMon, 5, 0) & " and DAY(TM1.[DateOfBirth]) >= " & Deklarit.Utils.StringUtil.Str(Me.AV9StartDa, 5, 0) & " and DAY(TM1.[DateOfBirth]) <= " & Deklarit.Utils.StringUtil.Str(Me.AV11EndDay, 5, 0) & "))"
		End If
	End If
	If Me.AV8StartMo < Me.AV10EndMon Then
		If String.Compare("".TrimEnd(" "c), Me.sWhereString.TrimEnd(" "c), False, System.Globalization.CultureInfo.CurrentCulture) <> 0 Then
			Me.sWhereString = Me.sWhereString & " and (TM1.[Deceased] = 0 and ( MONTH(TM1.[DateOfBirth]) >= " & Deklarit.Utils.StringUtil.Str(Me.AV8StartMo, 5, 0) & " and MONTH(TM1.[DateOfBirth]) <= " & Deklarit.Utils.StringUtil.Str(Me.AV10EndMon, 5, 0) & " and ( ( DAY(TM1.[DateOfBirth]) >= " & Deklarit.Utils.StringUtil.Str(Me.AV9StartDa, 5, 0) & " and DAY(TM1.[DateOfBirth]) <= 31 and MONTH(TM1.[DateOfBirth]) >= " & Deklarit.Utils.StringUtil.Str(Me.AV8StartMo, 5, 0) & " and MONTH(TM1.[DateOfBirth]) < " & Deklarit.Utils.StringUtil.Str(Me.AV10EndMon, 5, 0) & ") or ( MONTH(TM1.[DateOfBirth]) > " & Deklarit.Utils.StringUtil.Str(Me.AV8StartMo, 5, 0) & " and MONTH(TM1.[DateOfBirth]) < " & Deklarit.Utils.StringUtil.Str(Me.AV10EndMon, 5, 0) & ") or ( DAY(TM1.[DateOfBirth]) <= " & Deklarit.Utils.StringUtil.Str(Me.AV11EndDay, 5, 0) & ") and DAY(TM1.[DateOfBirth]) >= 1 and MONTH(TM1.[DateOfBirth]) > " & Deklarit.Utils.StringUtil.Str(Me.AV8StartMo, 5, 0) & " and MONTH(TM1.[DateOfBirth]) <= " & Deklarit.Utils.StringUtil.Str(Me.AV10EndMon, 5, 0) & ")))"
		Else
			Me.sWhereString = Me.sWhereString & " (TM1.[Deceased] = 0 and ( MONTH(TM1.[DateOfBirth]) >= " & Deklarit.Utils.StringUtil.Str(Me.AV8StartMo, 5, 0) & " and MONTH(TM1.[DateOfBirth]) <= " & Deklarit.Utils.StringUtil.Str(Me.AV10EndMon, 5, 0) & " and ( ( DAY(TM1.[DateOfBirth]) >= " & Deklarit.Utils.StringUtil.Str(Me.AV9StartDa, 5, 0) & " and DAY(TM1.[DateOfBirth]) <= 31 and MONTH(TM1.[DateOfBirth]) >= " & Deklarit.Utils.StringUtil.Str(Me.AV8StartMo, 5, 0) & " and MONTH(TM1.[DateOfBirth]) < " & Deklarit.Utils.StringUtil.Str(Me.AV10EndMon, 5, 0) & ") or ( MONTH(TM1.[DateOfBirth]) > " & Deklarit.Utils.StringUtil.Str(Me.AV8StartMo, 5, 0) & " and MONTH(TM1.[DateOfBirth]) < " & Deklarit.Utils.StringUtil.Str(Me.AV10EndMon, 5, 0) & ") or ( DAY(TM1.[DateOfBirth]) <= " & Deklarit.Utils.StringUtil.Str(Me.AV11EndDay, 5, 0) & ") and DAY(TM1.[DateOfBirth]) >= 1 and MONTH(TM1.[DateOfBirth]) > " & Deklarit.Utils.StringUtil.Str(Me.AV8StartMo, 5, 0) & " and MONTH(TM1.[DateOfBirth]) <= " & Deklarit.Utils.StringUtil.Str(Me.AV10EndMon, 5, 0) & ")))"
		End If
	End If
	If Me.AV8StartMo > Me.AV10EndMon Then
		Me.sWhereString = Me.sWhereString & " (TM1.[Deceased] = 0 and ( ( MONTH(TM1.[DateOfBirth]) = " & Deklarit.Utils.StringUtil.Str(Me.AV8StartMo, 5, 0) & " and DAY(TM1.[DateOfBirth]) >= " & Deklarit.Utils.StringUtil.Str(Me.AV9StartDa, 5, 0) & ") or MONTH(TM1.[DateOfBirth]) > " & Deklarit.Utils.StringUtil.Str(Me.AV8StartMo, 5, 0) & " or MONTH(TM1.[DateOfBirth]) < " & Deklarit.Utils.StringUtil.Str(Me.AV10EndMon, 5, 0) & " or ( MONTH(TM1.[DateOfBirth]) = " & Deklarit.Utils.StringUtil.Str(Me.AV10EndMon, 5, 0) & " and DAY(TM1.[DateOfBirth]) <= " & Deklarit.Utils.StringUtil.Str(Me.AV11EndDay, 5, 0) & ")))"
	End If
	If String.Compare("".TrimEnd(" "c), Me.sWhereString.TrimEnd(" "c), False, System.Globalization.CultureInfo.CurrentCulture) <> 0 Then
		Me.m_WhereString = Me.m_WhereString & " WHERE " + Me.sWhereString
	End If
	Me.sDynOrderString = ""
	Me.sDynRevOrderString = ""
	' Caller order is used only when Order produced text; sDynOrderString stays empty otherwise.
	If String.Compare(orderString.TrimEnd(" "c), "".TrimEnd(" "c), False, System.Globalization.CultureInfo.CurrentCulture) <> 0 Then
			Me.sDynOrderString = Me.sDynOrderString & orderString
			Me.sDynRevOrderString = Me.sDynRevOrderString & reverseOrderString
	End If
	Me.sWhereSep = ""
	If String.Compare(Me.m_WhereString.TrimEnd(" "c), "".TrimEnd(" "c), False, System.Globalization.CultureInfo.CurrentCulture) <> 0 Then
			Me.sWhereSep = " AND "
	Else
			Me.sWhereSep = " WHERE "
	End If
	' maxRows >= 0 selects a limited query, and maxRows < 0 (Fill passes -1) selects every
	' matching row.
	If maxRows >= 0 Then
		' The first page uses TOP maxRows. With no caller order it sorts by ClientGUID, so the
		' page contents are repeatable.
		If startRow = 0 Then
			Me.scmdbuf = "SELECT TOP " & maxRows.ToString() & "  TM1.[ClientGUID], TM1.[DateOfBirth], TM1.[Deceased], TM1.[ClientPractitionerID], TM1.[FriendlyClientID], TM1.[PreferredName], TM1.[AppointmentQtyOnLoad], TM1.[LastName], TM1.[FirstName]  FROM [Client] TM1" & m_WhereString & Iif(sDynOrderString.Length = 0, " ORDER BY TM1.[ClientGUID] ", sDynOrderString)
		Else
			' Later pages number the rows with ROW_NUMBER over the same order and keep DK_PAGENUM
			' from startRow+1 to startRow+maxRows. ROW_NUMBER needs an ORDER BY, hence the
			' ClientGUID default.
			Me.scmdbuf = " SELECT * FROM ( SELECT  TM1.[ClientGUID], TM1.[DateOfBirth], TM1.[Deceased], TM1.[ClientPractitionerID], TM1.[FriendlyClientID], TM1.[PreferredName], TM1.[AppointmentQtyOnLoad], TM1.[LastName], TM1.[FirstName], ROW_NUMBER() OVER  ( " & Iif(sDynOrderString.Length = 0, " ORDER BY TM1.[ClientGUID] ", sDynOrderString) & " ) AS DK_PAGENUM  " & " FROM [Client] TM1 " & m_WhereString & " ) AS DK_PAGE WHERE DK_PAGENUM BETWEEN " & ( startRow + 1 ).ToString() & " AND " & ( startRow + maxRows ).ToString()
		End If
	Else
		' The unlimited query adds the caller's order only when one exists; there is no default
		' sort here.
		Me.scmdbuf = "SELECT TM1.[ClientGUID], TM1.[DateOfBirth], TM1.[Deceased], TM1.[ClientPractitionerID], TM1.[FriendlyClientID], TM1.[PreferredName], TM1.[AppointmentQtyOnLoad], TM1.[LastName], TM1.[FirstName] FROM [Client] TM1" & m_WhereString & sDynOrderString
	End If
	cmClientSelect2 = connDefault.GetCommand(scmdbuf, False)
	cmClientSelect2.ErrorMask = cmClientSelect2.ErrorMask Or ErrorMask.DK_EM_EOFEXCEPTION
	ClientSelect2 = cmClientSelect2.FetchData()
	Dim i As Integer
	i = 0
	' Stops at the end of the reader or after maxRows rows. With maxRows -1, i never equals it, so
	' only the end of the reader stops the loop.
	Do While cmClientSelect2.HasMoreRows AndAlso i <> maxRows
		' Column ordinals 0 to 8 follow the SELECT list above; changing the column list means
		' changing these indexes. Each Get call reports NULL through the matching IsNull flag.
		Me.m_ClientGUID = dsDefault.Db.GetGuidNE(ClientSelect2, 0, Me.m__ClientGUIDIsNull)
		Me.m_DateOfBirth = dsDefault.Db.GetDateTime(ClientSelect2, 1, Me.m__DateOfBirthIsNull)
		Me.m_Deceased = dsDefault.Db.GetBoolean(ClientSelect2, 2, Me.m__DeceasedIsNull)
		Me.m_ClientPractitionerID = dsDefault.Db.GetInt32(ClientSelect2, 3, Me.m__ClientPractitionerIDIsNull)
		Me.m_FriendlyClientID = dsDefault.Db.GetString(ClientSelect2, 4, Me.m__FriendlyClientIDIsNull)
		Me.m_PreferredName = dsDefault.Db.GetString(ClientSelect2, 5, Me.m__PreferredNameIsNull)
		Me.m_AppointmentQtyOnLoad = dsDefault.Db.GetInt32(ClientSelect2, 6, Me.m__AppointmentQtyOnLoadIsNull)
		' Trailing spaces are trimmed so that the combined name below has no padding inside it.
		Me.m_LastName = dsDefault.Db.GetString(ClientSelect2, 7, Me.m__LastNameIsNull).TrimEnd(" "c)
		Me.m_FirstName = dsDefault.Db.GetString(ClientSelect2, 8, Me.m__FirstNameIsNull).TrimEnd(" "c)
		' Each client costs two more queries on the same connection: the count of non-cancelled
		' appointments, and the latest appointment date.
		Me.m_AppointmentsAttended = GetAppointmentsAttended0(Me.m_ClientGUID)
		Me.m_AppointmentQty = 0
		' AppointmentQty stays 0 if either null flag is set. Otherwise it is attended plus
		' on-load; for example, 3 attended and 2 on load gives 5.
		If Not Me.m__AppointmentsAttendedIsNull AndAlso Not Me.m__AppointmentQtyOnLoadIsNull Then
			Me.m_AppointmentQty = Me.m_AppointmentsAttended + Me.m_AppointmentQtyOnLoad
		End If
		Me.m_LastAppointmentDate = GetLastAppointmentDate0(Me.m_ClientGUID)
		' For example, "Ann" and "Lee" give "Ann Lee".
		Me.m_ClientFirstLastName = Me.m_FirstName & " " & Me.m_LastName
		' Age is computed from the date of birth and the current local time, and only when the
		' date of birth is not NULL.
		If Not Me.m__DateOfBirthIsNull Then
			Me.m_ClientAge = Deklarit.Utils.DateTimeUtil.Age(Me.m_DateOfBirth, System.DateTime.Now)
		End If
		' Nullable source columns are written through the indexer so that a NULL becomes DBNull.
		' Derived values are written through the typed properties.
		Me.rowClient = dpClientBirthdaysSet.Client.NewClientRow()
		rowClient("ClientGUID") = Iif(Me.m__ClientGUIDIsNull, System.Convert.DBNull, Me.m_ClientGUID)
		rowClient.ClientFirstLastName = Me.m_ClientFirstLastName
		rowClient("DateOfBirth") = Iif(Me.m__DateOfBirthIsNull, System.Convert.DBNull, Me.m_DateOfBirth)
		rowClient.ClientAge = Me.m_ClientAge
		rowClient("Deceased") = Iif(Me.m__DeceasedIsNull, System.Convert.DBNull, Me.m_Deceased)
		rowClient("ClientPractitionerID") = Iif(Me.m__ClientPractitionerIDIsNull, System.Convert.DBNull, Me.m_ClientPractitionerID)
		rowClient.LastAppointmentDate = Me.m_LastAppointmentDate
		rowClient.AppointmentQty = Me.m_AppointmentQty
		rowClient("FriendlyClientID") = Iif(Me.m__FriendlyClientIDIsNull, System.Convert.DBNull, Me.m_FriendlyClientID)
		rowClient("PreferredName") = Iif(Me.m__PreferredNameIsNull, System.Convert.DBNull, Me.m_PreferredName)
		Me.AddRowClient()
		i = i + 1
		' Advances the reader, and the result drives the loop condition.
		cmClientSelect2.HasMoreRows = ClientSelect2.Read()
	Loop
	ClientSelect2.Close()
	Cleanup()
	End Sub
    ''' <summary>
    ''' Returns the latest AppointmentDate for the client. Date.MinValue stands for no appointments,
    ''' and also covers a NULL MAX.
    ''' </summary>
    Protected Function GetLastAppointmentDate0(ByVal clientGUID As System.Guid) As System.DateTime
		Me.X38Appoint = Date.MinValue
			cmAppointmentsSelect1 = connDefault.GetCommand("SELECT MAX([AppointmentDate]) FROM [Appointments] WHERE [ClientGUID] = @ClientGUID ", False)
			' The @ClientGUID parameter is added only when the command has no parameters yet. The
			' value is then set by position 0 on every call.
			If cmAppointmentsSelect1.IDbCommand.Parameters.Count = 0 Then
				 cmAppointmentsSelect1.IDbCommand.Parameters.Add( dsDefault.GetDbParameter("@ClientGUID", DbType.Guid))
			End If
			cmAppointmentsSelect1.SetParameterGuid(0, clientGUID)
			cmAppointmentsSelect1.ErrorMask = cmAppointmentsSelect1.ErrorMask Or ErrorMask.DK_EM_EOFEXCEPTION
			AppointmentsSelect1 = cmAppointmentsSelect1.FetchData()
			If cmAppointmentsSelect1.HasMoreRows Then
				If AppointmentsSelect1.IsDBNull(0) Then
					Me.X38Appoint = Date.MinValue
				Else
					Me.X38Appoint = AppointmentsSelect1.GetDateTime(0)
				End If
			End If
			AppointmentsSelect1.Close()
		    Return (X38Appoint)
	End Function

    ''' <summary>
    ''' Counts the client's appointments where AppointmentCancelled = 0. A missing or NULL result
    ''' gives 0.
    ''' </summary>
    Protected Function GetAppointmentsAttended0(ByVal clientGUID As System.Guid) As Integer
		Me.Gx_cnt = 0
			cmAppointmentsSelect2 = connDefault.GetCommand("SELECT COUNT(*) FROM [Appointments] WHERE ( [ClientGUID] = @ClientGUID) and ( [AppointmentCancelled] = 0) ", False)
			If cmAppointmentsSelect2.IDbCommand.Parameters.Count = 0 Then
				 cmAppointmentsSelect2.IDbCommand.Parameters.Add( dsDefault.GetDbParameter("@ClientGUID", DbType.Guid))
			End If
			cmAppointmentsSelect2.SetParameterGuid(0, clientGUID)
			cmAppointmentsSelect2.ErrorMask = cmAppointmentsSelect2.ErrorMask Or ErrorMask.DK_EM_EOFEXCEPTION
			AppointmentsSelect2 = cmAppointmentsSelect2.FetchData()
			If cmAppointmentsSelect2.HasMoreRows Then
				If AppointmentsSelect2.IsDBNull(0) Then
					Me.Gx_cnt = 0
				Else
					Me.Gx_cnt = AppointmentsSelect2.GetInt32(0)
				End If
			End If
			AppointmentsSelect2.Close()
		    Return (Gx_cnt)
	End Function

    '====== end of generated code ======
    Protected Sub Cleanup()
	    ' Releases the DataStore. executePrivate calls this when its loop ends, and Fill, FillPage
	    ' and GetRecordCount call it again in their Finally blocks.
	    dsDefault.Dispose()
    End Sub

    Private Sub AddRowClient()
		' AcceptChanges marks each loaded row as Unchanged, so the filled dataset holds no pending
		' inserts.
		dpClientBirthdaysSet.Client.AddClientRow(Me.rowClient)
		rowClient.AcceptChanges()
    End Sub

    Private Sub Init_order_Client()
        Me.Order = New ArrayList
    End Sub

    ''' <summary>
    ''' Sort column text indexed by the Attribute enum value. It must keep the same order and count
    ''' as the enum, six entries for six members.
    ''' </summary>
    Shared attributeNames() As String = {"TM1.[ClientGUID]", "TM1.[DateOfBirth]", "TM1.[Deceased]", "TM1.[ClientPractitionerID]", "TM1.[FriendlyClientID]", "TM1.[PreferredName]"}

    '<summary>
    ' Get the name of the specified attribute.
    '</summary>
    Shared Function GetAttributeName(ByVal attribute As Attribute) As String
        ' Lookup by enum value; for example, Attribute.ClientGUID (0) returns "TM1.[ClientGUID]".
        Return (attributeNames(attribute))
    End Function

    ''' <summary>
    ''' Clears every per-query field so that nothing carries over from an earlier call on the same
    ''' instance. Fill and FillPage call it first, before the connection is opened.
    ''' </summary>
    Private Sub Initialize()
        resourceManager = Deklarit.Utils.ResourceManager.Instance
        resourceManagerTables = New System.Resources.ResourceManager("Tables", System.Reflection.Assembly.GetExecutingAssembly())
        AV8StartMo = 0
        AV9StartDa = 0
        AV10EndMon = 0
        AV11EndDay = 0
        scmdbuf = ""
        sWhereString = ""
        m_RecordCount = 0
        m_WhereString = ""
        sDynOrderString = ""
        sDynRevOrderString = ""
        sWhereSep = ""
        m__ClientGUIDIsNull = False
        m_ClientGUID = System.Guid.Empty
        m__DateOfBirthIsNull = False
        m_DateOfBirth = System.DateTime.MinValue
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
        m_LastAppointmentDate = System.DateTime.MinValue
        m_ClientFirstLastName = ""
        m_ClientAge = 0
        X38Appoint = System.DateTime.MinValue
        Gx_cnt = 0
        ' A transaction set explicitly through the Transaction property takes precedence over the
        ' one stored in the named thread data slot.
        If Transaction Is Nothing Then
            Transaction = CType(Thread.GetData(Thread.GetNamedDataSlot(DeklaritTransaction.TransactionSlotName)), IDbTransaction)
        End If
    End Sub

    ''' <summary>
    ''' Columns that can be used as sort keys. Each value indexes attributeNames.
    ''' </summary>
    Public Enum Attribute
        ClientGUID
        DateOfBirth
        Deceased
        ClientPractitionerID
        FriendlyClientID
        PreferredName
    End Enum
   
    Private rowClient As dpClientBirthdaysDataSet.ClientRow
    ''' <summary>
    ''' Birthday window used by executePrivate: start month, start day, end month and end day. Fill
    ''' and FillPage set these fields, and Initialize resets them to 0.
    ''' </summary>
    Private AV8StartMo As Integer
    Private AV9StartDa As Integer
    Private AV10EndMon As Integer
    Private AV11EndDay As Integer
    Private m_RecordCount As Integer
    Private m_ClientPractitionerID As Integer
    Private m_AppointmentQtyOnLoad As Integer
    Private m_AppointmentsAttended As Integer
    Private m_AppointmentQty As Integer
    Private m_ClientAge As Integer
    Private Gx_cnt As Integer
    Private scmdbuf As String
    Private sWhereString As String
    Private m_WhereString As String
    Private sDynOrderString As String
    Private sDynRevOrderString As String
    Private sWhereSep As String
    Private m_DateOfBirth As System.DateTime
    Private m_LastAppointmentDate As System.DateTime
    Private X38Appoint As System.DateTime
    Private m__ClientGUIDIsNull As Boolean
    Private m__DateOfBirthIsNull As Boolean
    Private m__DeceasedIsNull As Boolean
    Private m_Deceased As Boolean
    Private m__ClientPractitionerIDIsNull As Boolean
    Private m__FriendlyClientIDIsNull As Boolean
    Private m__PreferredNameIsNull As Boolean
    Private m__AppointmentQtyOnLoadIsNull As Boolean
    Private m__LastNameIsNull As Boolean
    Private m__FirstNameIsNull As Boolean
    Private m__AppointmentsAttendedIsNull As Boolean
    Private m_FriendlyClientID As String
    Private m_PreferredName As String
    Private m_LastName As String
    Private m_FirstName As String
    Private m_ClientFirstLastName As String
    Private m_ClientGUID As System.Guid
    ''' <summary>
    ''' Each adapter instance creates one SQL Server DataStore from Configuration.ConnectionString
    ''' and the transaction slot name. Cleanup disposes it after every fill or count.
    ''' </summary>
    Dim dsDefault As New Deklarit.Data.DataStore(New Deklarit.Data.SqlServer2005Handler, "System.Data.SqlClient", Configuration.ConnectionString, DeklaritTransaction.TransactionSlotName)
    Private resourceManager As ResourceManager
    Private resourceManagerTables As ResourceManager
    Private connDefault As ReadWriteConnection
    Private cmClientSelect1 As ReadWriteCommand
    Private ClientSelect1 As IDataReader
    Private cmClientSelect2 As ReadWriteCommand
    Private ClientSelect2 As IDataReader
    Private cmAppointmentsSelect1 As ReadWriteCommand
    Private AppointmentsSelect1 As IDataReader
    Private cmAppointmentsSelect2 As ReadWriteCommand
    Private AppointmentsSelect2 As IDataReader

End Class
End Namespace
