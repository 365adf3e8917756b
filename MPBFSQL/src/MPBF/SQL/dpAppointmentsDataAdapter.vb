' Reads appointment rows from SQL Server for a date range into the Appointments table of a typed
' AppointmentsDataSet, optionally one page at a time. Each row is joined with its item
' description, its practitioner's names and its client's names. The date-taking Fill and FillPage
' reset the per-row state, record the dates in the shared parameter array and rebuild the ORDER BY
' text from Order. They then hand off to executePrivate, which builds the SELECT, reads each
' record into the m_ fields and copies them into a new row. The overloads without dates reuse the
' dates last recorded, and the untyped DataSet overloads fill a typed set and merge it in. Filter
' and Order shape both the fill query and the count query, and Update always throws, so data only
' flows out of the database.
#If CONFIG <> "Web" Then
Imports vellaLix.MPBF
Imports vellaLix.MPBF.SQL
Imports System.Data.SqlTypes
Imports System.Configuration
Imports System.Resources
Imports System.Reflection
Imports Deklarit.EnterpriseLibrary.Security
Imports Microsoft.Practices.EnterpriseLibrary.Common
Imports Microsoft.Practices.EnterpriseLibrary.Data
Imports Microsoft.Practices.EnterpriseLibrary.Data.Sql
Imports System.Data.SqlClient
Imports Deklarit.Data
Imports DeklaritLibrary
Imports Deklarit.Export
Imports System.Threading

namespace MPBF.SQL
''' <summary>
''' Read-only adapter whose state is kept in instance fields between calls: dates, filter, order,
''' transaction and per-row buffers. One instance should serve one fill at a time.
''' </summary>
Public Class dpAppointmentsDataAdapter
    Implements IDataAdapter, IdpAppointmentsDataAdapter

    Public Sub New()
        ' The data store is built once here with the SqlClient provider and the configured
        ' connection string. Cleanup disposes it after each fill or count.
        dsDefault = New Deklarit.Data.DataStore(New Deklarit.Data.SqlServer2005Handler(), "System.Data.SqlClient", Configuration.ConnectionString, DeklaritTransaction.TransactionSlotName)
        ' Order starts as an empty list, so both order strings below are empty and queries carry
        ' no ORDER BY until items are added.
        Init_order_Appointments()
        orderString = GetOrderString(Order, True)
        reverseOrderString = GetOrderString(Order, False)
    End Sub


    ''' <summary>
    ''' Target set for executePrivate. Every Fill and FillPage assigns it before rows are read, and
    ''' the untyped overloads may point it at a temporary set.
    ''' </summary>
    Dim dpAppointmentsSet As AppointmentsDataSet

    Private daCurrentTransaction As IDbTransaction
    ''' <summary>
    ''' An explicit value set here takes precedence. When it is Nothing, Initialize fills it from
    ''' the thread's transaction slot and it stays set for later calls on this instance.
    ''' </summary>
    Public Overloads Property Transaction() As IDbTransaction
        Get
            Return daCurrentTransaction
        End Get
        Set(ByVal Value As IDbTransaction)
            daCurrentTransaction = Value
        End Set
    End Property

    Private filterCondition As String
    ''' <summary>
    ''' Converted form of the Filter text. It is placed directly in front of the date test in both
    ''' WHERE builders, so it must be empty or end with its own joining operator for the SQL to
    ''' parse. When Filter was never set it is Nothing, which String.Concat treats as empty.
    ''' </summary>
    Private filterString As String
    Private filterStringCond As String

    ''' <summary>
    ''' ORDER BY clause for the fill query, rebuilt from Order at the start of every date-taking
    ''' Fill and FillPage, so changes to Order made between calls take effect.
    ''' </summary>
    Private orderString As String
    Private reverseOrderString As String
    ''' <summary>
    ''' Must hold only OrderAttribute items, because GetOrderString casts each element to that type.
    ''' </summary>
    Private orderArray As System.Collections.ArrayList

    Public Property Order() As System.Collections.ArrayList
        Get
            Return orderArray
        End Get
        Set(ByVal Value As System.Collections.ArrayList)
            orderArray = Value
        End Set
    End Property


    ''' <summary>
    ''' Index N is the column for Attribute value N, written with the aliases the queries use: TM1
    ''' for Appointments, T2 for Items and T3 for Users. Adding a column means adding it here and to
    ''' the enum at the same position.
    ''' </summary>
    Private Shared attributeNames() As String = { _
        "TM1.[AppointmentGUID]", _
        "TM1.[ClientGUID]", _
        "TM1.[AppointmentCreated]", _
        "TM1.[AppointmentCreatedBy]", _
        "TM1.[ReminderSent]", _
        "TM1.[ClientHasArrived]", _
        "TM1.[AppointmentNotes]", _
        "TM1.[AppointmentConfirmationLetter]", _
        "TM1.[AppointmentStartTime]", _
        "TM1.[AppointmentDate]", _
        "TM1.[AppointmentEndTime]", _
        "TM1.[PractitionerID]", _
        "T3.[UserFirstname]", _
        "T3.[UserLastName]", _
        "TM1.[RecurrenceInfo]", _
        "TM1.[ReminderInfo]", _
        "TM1.[AppointmentConfirmationLetterDate]", _
        "TM1.[AppointmentConfirmationLetterSent]", _
        "TM1.[AllDay]", _
        "TM1.[StatusID]", _
        "TM1.[LabelID]", _
        "TM1.[TypeID]", _
        "TM1.[AppointmentCancelled]", _
        "TM1.[AppointmentItemGUID]", _
        "T2.[ItemDescription]", _
        "TM1.[AppointmentTypeID]", _
        "TM1.[CancellationReasonGUID]", _
        "TM1.[OutlookEntryID]", _
        "TM1.[AppointmentReferralGUID]", _
        "TM1.[AppointmentGLGUID]", _
        "TM1.[AppointmentInvoiced]", _
        "TM1.[AppointmentLastUpdated]"}

    ''' <summary>
    ''' One ORDER BY term: a column chosen by Attribute plus a direction. Its SQL text is resolved
    ''' from attributeNames when it is constructed.
    ''' </summary>
    Public Class OrderAttribute

        Public OrderAttributeName As Attribute
        Public OrderAttributeAscending As Boolean
        Public OrderAttributeString As String

        Public Sub New(ByVal orderAttributeName As Attribute, _
                ByVal orderAttributeAscending As Boolean)
            Me.OrderAttributeName = orderAttributeName
            Me.OrderAttributeAscending = orderAttributeAscending


            ' The enum value is used as an array index, so a value outside 0 to 31 throws
            ' IndexOutOfRangeException here.
            Me.OrderAttributeString = attributeNames(Me.OrderAttributeName)

        End Sub

        Public Sub New(ByVal orderAttributeName As Attribute)
            Me.OrderAttributeName = orderAttributeName
            ' This overload sorts ascending by default.
            Me.OrderAttributeAscending = True

            Me.OrderAttributeString = attributeNames(Me.OrderAttributeName)

        End Sub

    End Class

    ''' <summary>
    ''' Builds the ORDER BY text from ListOrder. Terms whose direction matches AscendingOrder are
    ''' written bare and the others get DESC, so passing False flips every term. For example,
    ''' AppointmentDate ascending and AppointmentStartTime descending give " ORDER BY
    ''' TM1.[AppointmentDate],  TM1.[AppointmentStartTime] DESC" with True. With False they give "
    ''' ORDER BY  TM1.[AppointmentDate] DESC,  TM1.[AppointmentStartTime]". An empty list gives "".
    ''' </summary>
    Public Shared Function GetOrderString(ByVal ListOrder As System.Collections.ArrayList, ByVal AscendingOrder As Boolean) As String

        Dim orderItem As OrderAttribute
        Dim orderString As String = ""
        Dim strPrepend As String = ""

        If ListOrder.Count > 0 Then
            strPrepend = " ORDER BY "
        End If

        For Each orderItem In ListOrder
            If orderItem.OrderAttributeAscending = AscendingOrder Then
                orderString = String.Concat(orderString, strPrepend, " ", orderItem.OrderAttributeString)
            Else
                orderString = String.Concat(orderString + strPrepend + " ", orderItem.OrderAttributeString, " DESC")
            End If

            ' After the first term the " ORDER BY " prefix is replaced by a comma, so later terms
            ' are only separated.
            strPrepend = ", "
        Next

        Return orderString
    End Function

    ''' <summary>
    ''' Always reports Passthrough, and the setter discards whatever is assigned.
    ''' </summary>
    Public Property MissingMappingAction() As MissingMappingAction Implements IDataAdapter.MissingMappingAction
        Get
            Return MissingMappingAction.Passthrough
        End Get
        Set(ByVal Value As MissingMappingAction)
        End Set
    End Property

    ''' <summary>
    ''' Always reports Ignore, and assignments are discarded.
    ''' </summary>
    Public Property MissingSchemaAction() As MissingSchemaAction Implements IDataAdapter.MissingSchemaAction
        Get
            Return MissingSchemaAction.Ignore
        End Get
        Set(ByVal Value As MissingSchemaAction)
        End Set
    End Property

    ''' <summary>
    ''' Each read returns a new empty collection, so mappings added to it are lost and never affect
    ''' a fill.
    ''' </summary>
    Public ReadOnly Property TableMappings() As ITableMappingCollection Implements IDataAdapter.TableMappings
        Get
            Return New Data.Common.DataTableMappingCollection
        End Get
    End Property

    ''' <summary>
    ''' No database call is made and schemaType is ignored. The tables already in dataSet are
    ''' returned as an array, which is empty when dataSet has no tables.
    ''' </summary>
    Public Overridable Function FillSchema(ByVal dataSet As DataSet, ByVal schemaType As SchemaType) As DataTable() Implements IDataAdapter.FillSchema
        Dim tables(dataSet.Tables.Count - 1) As DataTable
        dataSet.Tables.CopyTo(tables, 0)
        Return tables
    End Function

    ''' <summary>
    ''' Writing back is not supported: this always throws.
    ''' </summary>
    Public Overridable Function Update(ByVal dataSet As DataSet) As Integer Implements IDataAdapter.Update
        Throw New InvalidOperationException()
    End Function

    Private fillDataParameters As Data.Common.DbParameter()
    ''' <summary>
    ''' Creates the StartDate and EndDate parameters on first use and caches them, so every later
    ''' call returns the same array. SetFillParameters writes into that array, and the parameterless
    ''' Fill and FillPage read from it.
    ''' </summary>
    Public Overridable Function GetFillParameters() As IDataParameter() Implements IDataAdapter.GetFillParameters
        If fillDataParameters Is Nothing Then


            Dim dbProviderFactory As Data.Common.DbProviderFactory = _
                Data.Common.DbProviderFactories.GetFactory("System.Data.SqlClient")

            Dim ParameterStartDate As Data.Common.DbParameter = dbProviderFactory.CreateParameter()
            ParameterStartDate.ParameterName = "StartDate"
            ParameterStartDate.DbType = Data.DbType.Date

            Dim ParameterEndDate As Data.Common.DbParameter = dbProviderFactory.CreateParameter()
            ParameterEndDate.ParameterName = "EndDate"
            ParameterEndDate.DbType = Data.DbType.Date

            ' Position 0 is the start date and position 1 the end date. SetFillParameters and the
            ' parameterless overloads rely on this order.
            fillDataParameters = New Data.Common.DbParameter() {ParameterStartDate, ParameterEndDate}

        End If
        Return fillDataParameters

    End Function

    ''' <summary>
    ''' Records the range of the current call so a later Fill or FillPage without dates can repeat
    ''' it.
    ''' </summary>
    Private Sub SetFillParameters(ByVal startDate As DateTime, ByVal endDate As DateTime)
        If fillDataParameters Is Nothing Then
            GetFillParameters()
        End If

        fillDataParameters(0).Value = startDate
        fillDataParameters(1).Value = endDate
    End Sub

    ''' <summary>
    ''' Returns 0 whatever the number of rows read. The rows themselves land in
    ''' dataSet.Appointments.
    ''' </summary>
    Public Overridable Function Fill(ByVal dataSet As AppointmentsDataSet, ByVal startDate As DateTime, ByVal endDate As DateTime) As Integer Implements IdpAppointmentsDataAdapter.Fill

        ' Initialize runs first so per-row buffers and flags from an earlier call cannot leak into
        ' this one. It also picks up the thread's transaction before the connection is requested.
        Initialize()
        Try
            connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

            dpAppointmentsSet = dataSet


            SetFillParameters(startDate, endDate)


            ' Both bounds are passed through DateTimeUtil.ResetTime before they reach the query.
            ' The raw values go to the parameter array instead.
            AV8StartDa = Deklarit.Utils.DateTimeUtil.ResetTime(startDate)
            AV9EndDate = Deklarit.Utils.DateTimeUtil.ResetTime(endDate)

            orderString = GetOrderString(Order, True)
            reverseOrderString = GetOrderString(Order, False)

            ' A start row of 0 with maxRows of -1 selects the unpaged query, and the read loop
            ' never reaches the -1 limit, so every matching row is read.
            executePrivate(0, -1)
        Finally
            ' Runs whether the query succeeds or throws, so the data store is disposed on both
            ' paths.
            Cleanup()
        End Try

        Return 0

    End Function

    ''' <summary>
    ''' Paged version of Fill. For example, startRow 20 and maxRows 10 request the 21st to 30th
    ''' matching rows in Order's order.
    ''' </summary>
    Public Overridable Function FillPage(ByVal dataSet As AppointmentsDataSet, ByVal startDate As DateTime, ByVal endDate As DateTime, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IdpAppointmentsDataAdapter.FillPage

        Initialize()

        Try
            connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

            dpAppointmentsSet = dataSet


            SetFillParameters(startDate, endDate)


            AV8StartDa = Deklarit.Utils.DateTimeUtil.ResetTime(startDate)
            AV9EndDate = Deklarit.Utils.DateTimeUtil.ResetTime(endDate)

            orderString = GetOrderString(Order, True)
            reverseOrderString = GetOrderString(Order, False)

            ' executePrivate picks between a TOP query, a nested paging query and an early return
            ' with no rows, depending on startRow and maxRows.
            executePrivate(startRow, maxRows)
        Finally
            Cleanup()
        End Try

        Return 0

    End Function

    ''' <summary>
    ''' Counts rows for the Filter and the date range and TypeID test. It does not call Initialize,
    ''' so it uses whatever Transaction is set at the time.
    ''' </summary>
    Public Overridable Function GetRecordCount(ByVal startDate As DateTime, ByVal endDate As DateTime) As Integer Implements IdpAppointmentsDataAdapter.GetRecordCount

        Try
            ' The dates are recorded here too, so a later Fill or FillPage without dates reuses
            ' this range. The dates go to the count query as given, without the ResetTime step
            ' that Fill applies.
            SetFillParameters(startDate, endDate)
            Return GetInternalRecordCount(startDate, endDate)
        Finally
            Cleanup()
        End Try

    End Function

    ''' <summary>
    ''' Runs the COUNT query for the current Filter and the given dates, keeps the result in
    ''' m_RecordCount and returns it. executePrivate also calls it to size a page.
    ''' </summary>
    Private Function GetInternalRecordCount(ByVal startDate As DateTime, ByVal endDate As DateTime) As Integer

        connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

        ' This WHERE is the fill query's: the Filter text, then the date and TypeID test.
        Dim whereString As String = String.Concat(" WHERE ", filterString, _
            "  (( TM1.[AppointmentDate] >= @StartDate and TM1.[AppointmentDate] <= @EndDate) or TM1.[TypeID] = 1)")

        ' Uses the same joins and aliases as the fill query so the count covers the same rows. The
        ' INNER JOINs drop appointments with no matching Users or Client row; the LEFT JOIN keeps
        ' appointments with no item. orderString is not appended here.
        scmdbuf = "SELECT COUNT(*) FROM ((([Appointments] TM1 LEFT JOIN [Items] T2 ON T2.[ItemGUID] = TM1.[AppointmentItemGUID]) INNER JOIN [Users] T3 ON T3.[UserID] = TM1.[PractitionerID]) INNER JOIN [Client] T4 ON T4.[ClientGUID] = TM1.[ClientGUID])" + whereString + "  "
        ' connDefault has to be obtained just above, because this command is taken from that
        ' connection.
        cmAppointmentsSelect1 = connDefault.GetCommand(scmdbuf, False)

        ' Parameters are added only when the command has none. Values are then set by position, so
        ' @StartDate must stay first and @EndDate second.
        If cmAppointmentsSelect1.IDbCommand.Parameters.Count = 0 Then
            cmAppointmentsSelect1.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@StartDate", DbType.Date))
            cmAppointmentsSelect1.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@EndDate", DbType.Date))
        End If

        cmAppointmentsSelect1.SetParameterDateObject(0, startDate)
        cmAppointmentsSelect1.SetParameterDateObject(1, endDate)

        cmAppointmentsSelect1.ErrorMask = cmAppointmentsSelect1.ErrorMask _
            Or ErrorMask.ZeroRowsAffected

        AppointmentsSelect1 = cmAppointmentsSelect1.FetchData()
        ' A NULL first column is read as a count of 0. Otherwise the integer in column 0 is used.
        If AppointmentsSelect1.IsDBNull(0) Then
            m_RecordCount = 0
        Else
            m_RecordCount = CType(AppointmentsSelect1.GetInt32(0), Integer)
        End If

        ' The reader is closed before returning so the connection is free for the page query that
        ' may follow in executePrivate.
        AppointmentsSelect1.Close()

        Return m_RecordCount

    End Function

    ''' <summary>
    ''' A typed set is filled in place through the overload that reuses the last recorded dates. Any
    ''' other DataSet receives the rows by Merge from a temporary typed set.
    ''' </summary>
    Public Overridable Function Fill(ByVal dataSet As DataSet) As Integer Implements IDataAdapter.Fill, IdpAppointmentsDataAdapter.Fill
        dpAppointmentsSet = TryCast(dataSet, AppointmentsDataSet)

        If dpAppointmentsSet IsNot Nothing Then

            ' dpAppointmentsSet is typed as AppointmentsDataSet, so this binds to the typed
            ' overload rather than calling this method again.
            Return Fill(dpAppointmentsSet)

        Else

            dpAppointmentsSet = New AppointmentsDataSet()
            Fill(dpAppointmentsSet)

            ' The merge copies the Appointments table and its rows into the caller's set, which
            ' may add that table if it is missing.
            dataSet.Merge(dpAppointmentsSet)

            ' Returns 0 on this path as well, not a row count.
            Return 0

        End If
    End Function

    Public Overridable Function FillPage(ByVal dataSet As DataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IdpAppointmentsDataAdapter.FillPage
        ' Same typed-or-merge split as Fill(DataSet), but for one page.
        dpAppointmentsSet = TryCast(dataSet, AppointmentsDataSet)

        If dpAppointmentsSet IsNot Nothing Then

            Return FillPage(dpAppointmentsSet, startRow, maxRows)

        Else

            dpAppointmentsSet = New AppointmentsDataSet()
            FillPage(dpAppointmentsSet, startRow, maxRows)

            dataSet.Merge(dpAppointmentsSet)

            Return 0

        End If
    End Function

    ''' <summary>
    ''' Repeats a fill with the dates held in the parameter array. Those values are turned to text
    ''' and parsed back into DateTime.
    ''' </summary>
    Public Overridable Function Fill(ByVal dataSet As AppointmentsDataSet) As Integer Implements IdpAppointmentsDataAdapter.Fill

        ' The array exists only after GetFillParameters or a call that takes dates has run. Before
        ' that this overload throws ArgumentException.
        If fillDataParameters IsNot Nothing Then
            Fill(dataSet, DateTime.Parse(fillDataParameters(0).Value.ToString()), DateTime.Parse(fillDataParameters(1).Value.ToString()))
        Else
            Throw New ArgumentException()
        End If

        Return 0

    End Function

    Public Overridable Function FillPage(ByVal dataSet As AppointmentsDataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IdpAppointmentsDataAdapter.FillPage

        ' Needs the parameter array just as the typed Fill overload does, and throws
        ' ArgumentException when it was never created.
        If fillDataParameters IsNot Nothing Then
            FillPage(dataSet, DateTime.Parse(fillDataParameters(0).Value.ToString()), DateTime.Parse(fillDataParameters(1).Value.ToString()), startRow, maxRows)
        Else
            Throw New ArgumentException()
        End If

        Return 0

    End Function

    ''' <summary>
    ''' Each value is the index of its column in attributeNames. PractitionerFirstName and
    ''' PractitionerLastName point at the T3 user name columns, and ItemDescription points at T2.
    ''' </summary>
    Public Enum Attribute As Integer
        AppointmentGUID = 0
        ClientGUID = 1
        AppointmentCreated = 2
        AppointmentCreatedBy = 3
        ReminderSent = 4
        ClientHasArrived = 5
        AppointmentNotes = 6
        AppointmentConfirmationLetter = 7
        AppointmentStartTime = 8
        AppointmentDate = 9
        AppointmentEndTime = 10
        PractitionerID = 11
        PractitionerFirstName = 12
        PractitionerLastName = 13
        RecurrenceInfo = 14
        ReminderInfo = 15
        AppointmentConfirmationLetterDate = 16
        AppointmentConfirmationLetterSent = 17
        AllDay = 18
        StatusID = 19
        LabelID = 20
        TypeID = 21
        AppointmentCancelled = 22
        AppointmentItemGUID = 23
        ItemDescription = 24
        AppointmentTypeID = 25
        CancellationReasonGUID = 26
        OutlookEntryID = 27
        AppointmentReferralGUID = 28
        AppointmentGLGUID = 29
        AppointmentInvoiced = 30
        AppointmentLastUpdated = 31
    End Enum

    ''' <summary>
    ''' Created in the constructor and disposed by Cleanup after each fill or count.
    ''' </summary>
    Dim dsDefault As Deklarit.Data.DataStore
    Dim resourceManager As ResourceManager
    Dim resourceManagerTables As ResourceManager

    ''' <summary>
    ''' Obtained anew at the start of each fill or count from dsDefault and the current Transaction.
    ''' </summary>
    Private connDefault As Deklarit.Data.ReadWriteConnection

    ''' <summary>
    ''' Command and reader for the COUNT query used by GetInternalRecordCount.
    ''' </summary>
    Dim cmAppointmentsSelect1 As Deklarit.Data.ReadWriteCommand
    Dim AppointmentsSelect1 As IDataReader

    ''' <summary>
    ''' Command and reader for the row query built in executePrivate.
    ''' </summary>
    Dim cmAppointmentsSelect2 As Deklarit.Data.ReadWriteCommand
    Dim AppointmentsSelect2 As IDataReader

    ''' <summary>
    ''' Query bounds used by executePrivate and by the count taken while paging. Fill and FillPage
    ''' set them after ResetTime, and Initialize resets them to MinValue.
    ''' </summary>
    Dim AV8StartDa As DateTime
    Dim AV9EndDate As DateTime

    Dim m_RecordCount As Integer
    ''' <summary>
    ''' Rows available for the requested page. It is used only to decide whether the paged query is
    ''' run at all.
    ''' </summary>
    Dim m_TopRowCount As Integer

    ''' <summary>
    ''' Per-row buffers, overwritten for every record read. Each has a matching IsNull flag that the
    ''' row-building step tests to write DBNull instead of the buffer value.
    ''' </summary>
    Dim m_AppointmentCreatedBy As Integer
    Dim m_PractitionerID As Integer
    Dim m_StatusID As Integer
    Dim m_LabelID As Integer
    Dim m_TypeID As Integer
    Dim m_AppointmentTypeID As Integer
    Dim scmdbuf As String
    Dim rowAppointments As AppointmentsDataSet.AppointmentsRow
    Dim m_WhereString As String
    Dim sWhereSep As String
    Dim m_AppointmentCreated As DateTime
    Dim m_AppointmentStartTime As DateTime
    Dim m_AppointmentEndTime As DateTime
    Dim m_AppointmentLastUpdated As DateTime
    Dim m_AppointmentDate As DateTime
    Dim m_AppointmentConfirmationLetterDate As DateTime
    Dim m_AppointmentGUID As System.Guid
    Dim m_ClientGUID As System.Guid
    Dim m_AppointmentItemGUID As System.Guid
    Dim m_CancellationReasonGUID As System.Guid
    Dim m_AppointmentReferralGUID As System.Guid
    Dim m_AppointmentGLGUID As System.Guid
    Dim m__AppointmentGUIDIsNull As Boolean
    Dim m__ClientGUIDIsNull As Boolean
    Dim m__AppointmentCreatedIsNull As Boolean
    Dim m__AppointmentCreatedByIsNull As Boolean
    Dim m__ReminderSentIsNull As Boolean
    Dim m_ReminderSent As Boolean
    Dim m__ClientHasArrivedIsNull As Boolean
    Dim m_ClientHasArrived As Boolean
    Dim m__AppointmentNotesIsNull As Boolean
    Dim m__AppointmentConfirmationLetterIsNull As Boolean
    Dim m_AppointmentConfirmationLetter As Boolean
    Dim m__AppointmentStartTimeIsNull As Boolean
    Dim m__AppointmentDateIsNull As Boolean
    Dim m__AppointmentEndTimeIsNull As Boolean
    Dim m__PractitionerIDIsNull As Boolean
    Dim m__PractitionerFirstNameIsNull As Boolean
    Dim m__PractitionerLastNameIsNull As Boolean
    Dim m__RecurrenceInfoIsNull As Boolean
    Dim m__ReminderInfoIsNull As Boolean
    Dim m__AppointmentConfirmationLetterDateIsNull As Boolean
    Dim m__AppointmentConfirmationLetterSentIsNull As Boolean
    Dim m_AppointmentConfirmationLetterSent As Boolean
    Dim m__AllDayIsNull As Boolean
    Dim m_AllDay As Boolean
    Dim m__StatusIDIsNull As Boolean
    Dim m__LabelIDIsNull As Boolean
    Dim m__TypeIDIsNull As Boolean
    Dim m__AppointmentCancelledIsNull As Boolean
    Dim m_AppointmentCancelled As Boolean
    Dim m__AppointmentItemGUIDIsNull As Boolean
    Dim m__ItemDescriptionIsNull As Boolean
    Dim m__AppointmentTypeIDIsNull As Boolean
    Dim m__CancellationReasonGUIDIsNull As Boolean
    Dim m__OutlookEntryIDIsNull As Boolean
    Dim m__AppointmentReferralGUIDIsNull As Boolean
    Dim m__AppointmentGLGUIDIsNull As Boolean
    Dim m__AppointmentInvoicedIsNull As Boolean
    Dim m_AppointmentInvoiced As Boolean
    Dim m__AppointmentLastUpdatedIsNull As Boolean
    ''' <summary>
    ''' Flags for the three client name columns. They decide how ClientFirstLastName is composed
    ''' rather than which columns get DBNull.
    ''' </summary>
    Dim m__LastNameIsNull As Boolean
    Dim m__FirstNameIsNull As Boolean
    Dim m__PreferredNameIsNull As Boolean

    Dim m_AppointmentNotes As String
    Dim m_RecurrenceInfo As String
    Dim m_ReminderInfo As String
    Dim m_PractitionerFirstName As String
    Dim m_PractitionerLastName As String
    Dim m_ItemDescription As String
    Dim m_OutlookEntryID As String

    Dim m_LastName As String
    Dim m_FirstName As String
    Dim m_PreferredName As String
    ''' <summary>
    ''' Display names built per row. They are reset to "" for each row and stay "" when the needed
    ''' name parts are NULL.
    ''' </summary>
    Dim m_ClientFirstLastName As String
    Dim m_PractitionerFullName As String


    ''' <summary>
    ''' Builds the row query for the current Filter, dates and Order, runs it and appends one
    ''' Appointments row per record to dpAppointmentsSet. A negative maxRows means all rows. maxRows
    ''' of 0 or more with startRow 0 means a TOP query. Otherwise a nested NOT IN query skips
    ''' startRow rows.
    ''' </summary>
    Public Sub executePrivate(ByVal startRow As Integer, ByVal maxRows As Integer)

        ' The outer parentheses keep the date test and the TypeID test as one, so the Filter and the
        ' paging test apply to both. Rows with TypeID = 1 are included whatever their date. The
        ' range is inclusive at both ends.
        m_WhereString = String.Concat(" WHERE ", filterString, _
            "  (( TM1.[AppointmentDate] >= @StartDate and TM1.[AppointmentDate] <= @EndDate) or TM1.[TypeID] = 1)")

        If maxRows >= 0 Then
            If startRow = 0 Then
                ' With startRow 0, TOP maxRows alone gives the first page. maxRows of 0 yields an
                ' empty result and the read loop stops at once.
                scmdbuf = "SELECT TOP " + maxRows.ToString + "  TM1.[AppointmentGUID], TM1.[ClientGUID], TM1.[AppointmentCreated], TM1.[AppointmentCreatedBy], TM1.[ReminderSent], TM1.[ClientHasArrived], TM1.[AppointmentNotes], TM1.[AppointmentConfirmationLetter], TM1.[AppointmentStartTime], TM1.[AppointmentDate], TM1.[AppointmentEndTime], TM1.[PractitionerID] AS PractitionerID, T3.[UserFirstname] AS PractitionerFirstName, T3.[UserLastName] AS PractitionerLastName, TM1.[RecurrenceInfo], TM1.[ReminderInfo], TM1.[AppointmentConfirmationLetterDate], TM1.[AppointmentConfirmationLetterSent], TM1.[AllDay], TM1.[StatusID], TM1.[LabelID], TM1.[TypeID], TM1.[AppointmentCancelled], TM1.[AppointmentItemGUID] AS AppointmentItemGUID, T2.[ItemDescription], TM1.[AppointmentTypeID], TM1.[CancellationReasonGUID], TM1.[OutlookEntryID], TM1.[AppointmentReferralGUID], TM1.[AppointmentGLGUID], TM1.[AppointmentInvoiced], TM1.[AppointmentLastUpdated], T4.[LastName], T4.[FirstName], T4.[PreferredName] FROM ((([Appointments] TM1 LEFT JOIN [Items] T2 ON T2.[ItemGUID] = TM1.[AppointmentItemGUID]) INNER JOIN [Users] T3 ON T3.[UserID] = TM1.[PractitionerID]) INNER JOIN [Client] T4 ON T4.[ClientGUID] = TM1.[ClientGUID])" + m_WhereString + "" + orderString + ""
            Else
                ' m_WhereString is set just above and begins with " WHERE ", so it is never blank
                ' here and the separator is " AND ".
                If Not m_WhereString.TrimEnd = "".TrimEnd Then
                    sWhereSep = " AND "
                Else
                    sWhereSep = " WHERE "
                End If
                Dim ninternalCount As Integer
                ' Counts the matching rows to size the page. For example, with 25 rows, startRow
                ' 20 and maxRows 10 there are 5 rows to fetch. With 50 rows there are 10, and with
                ' 15 rows there are 0.
                ninternalCount = GetInternalRecordCount(AV8StartDa, AV9EndDate)
                m_TopRowCount = CInt(IIf(ninternalCount >= startRow + maxRows, maxRows, IIf(ninternalCount >= startRow, ninternalCount - startRow, 0)))
                ' When nothing lies past startRow the method returns without running a query. The
                ' caller's Finally still runs Cleanup.
                If Not m_TopRowCount = 0 Then
                    ' The innermost subquery takes the first startRow GUIDs and the middle one
                    ' takes the next maxRows GUIDs not among them. The outer query loads the full
                    ' columns for those GUIDs. Each subquery reuses the same WHERE text, so
                    ' @StartDate and @EndDate appear three times and are served by the one
                    ' parameter pair.
                    scmdbuf = "SELECT TM1.[AppointmentGUID], TM1.[ClientGUID], TM1.[AppointmentCreated], TM1.[AppointmentCreatedBy], TM1.[ReminderSent], TM1.[ClientHasArrived], TM1.[AppointmentNotes], TM1.[AppointmentConfirmationLetter], TM1.[AppointmentStartTime], TM1.[AppointmentDate], TM1.[AppointmentEndTime], TM1.[PractitionerID] AS PractitionerID, T3.[UserFirstname] AS PractitionerFirstName, T3.[UserLastName] AS PractitionerLastName, TM1.[RecurrenceInfo], TM1.[ReminderInfo], TM1.[AppointmentConfirmationLetterDate], TM1.[AppointmentConfirmationLetterSent], TM1.[AllDay], TM1.[StatusID], TM1.[LabelID], TM1.[TypeID], TM1.[AppointmentCancelled], TM1.[AppointmentItemGUID] AS AppointmentItemGUID, T2.[ItemDescription], TM1.[AppointmentTypeID], TM1.[CancellationReasonGUID], TM1.[OutlookEntryID], TM1.[AppointmentReferralGUID], TM1.[AppointmentGLGUID], TM1.[AppointmentInvoiced], TM1.[AppointmentLastUpdated], T4.[LastName], T4.[FirstName], T4.[PreferredName] FROM ((([Appointments] TM1 LEFT JOIN [Items] T2 ON T2.[ItemGUID] = TM1.[AppointmentItemGUID]) INNER JOIN [Users] T3 ON T3.[UserID] = TM1.[PractitionerID]) INNER JOIN [Client] T4 ON T4.[ClientGUID] = TM1.[ClientGUID])" + " WHERE TM1.[AppointmentGUID] IN ( SELECT TOP " + maxRows.ToString() + " TM1.[AppointmentGUID] " + " FROM ((([Appointments] TM1 LEFT JOIN [Items] T2 ON T2.[ItemGUID] = TM1.[AppointmentItemGUID]) INNER JOIN [Users] T3 ON T3.[UserID] = TM1.[PractitionerID]) INNER JOIN [Client] T4 ON T4.[ClientGUID] = TM1.[ClientGUID])" + m_WhereString + "" + sWhereSep + "TM1.[AppointmentGUID] NOT IN ( SELECT TOP " + startRow.ToString() + " TM1.[AppointmentGUID] " + " FROM ((([Appointments] TM1 LEFT JOIN [Items] T2 ON T2.[ItemGUID] = TM1.[AppointmentItemGUID]) INNER JOIN [Users] T3 ON T3.[UserID] = TM1.[PractitionerID]) INNER JOIN [Client] T4 ON T4.[ClientGUID] = TM1.[ClientGUID])" + m_WhereString + ""
                    ' orderString closes the innermost subquery, then the middle one, and then
                    ' orders the outer result. TOP picks a well-defined set of rows only when
                    ' Order is non-empty, because without an ORDER BY SQL Server returns TOP rows
                    ' in no guaranteed order.
                    scmdbuf = scmdbuf + orderString + ")" + orderString + ")" + orderString + ""
                Else
                    Exit Sub
                End If

            End If
        Else
            ' Unpaged query: every matching row, with the same 35 columns in the same order as the
            ' two paged forms. The reader indexes 0 to 34 below depend on that order.
            scmdbuf = "SELECT TM1.[AppointmentGUID], TM1.[ClientGUID], TM1.[AppointmentCreated], TM1.[AppointmentCreatedBy], TM1.[ReminderSent], TM1.[ClientHasArrived], TM1.[AppointmentNotes], TM1.[AppointmentConfirmationLetter], TM1.[AppointmentStartTime], TM1.[AppointmentDate], TM1.[AppointmentEndTime], TM1.[PractitionerID] AS PractitionerID, T3.[UserFirstname] AS PractitionerFirstName, T3.[UserLastName] AS PractitionerLastName, TM1.[RecurrenceInfo], TM1.[ReminderInfo], TM1.[AppointmentConfirmationLetterDate], TM1.[AppointmentConfirmationLetterSent], TM1.[AllDay], TM1.[StatusID], TM1.[LabelID], TM1.[TypeID], TM1.[AppointmentCancelled], TM1.[AppointmentItemGUID] AS AppointmentItemGUID, T2.[ItemDescription], TM1.[AppointmentTypeID], TM1.[CancellationReasonGUID], TM1.[OutlookEntryID], TM1.[AppointmentReferralGUID], TM1.[AppointmentGLGUID], TM1.[AppointmentInvoiced], TM1.[AppointmentLastUpdated], T4.[LastName], T4.[FirstName], T4.[PreferredName] FROM ((([Appointments] TM1 LEFT JOIN [Items] T2 ON T2.[ItemGUID] = TM1.[AppointmentItemGUID]) INNER JOIN [Users] T3 ON T3.[UserID] = TM1.[PractitionerID]) INNER JOIN [Client] T4 ON T4.[ClientGUID] = TM1.[ClientGUID])" + m_WhereString + "" + orderString + " "
        End If

        cmAppointmentsSelect2 = connDefault.GetCommand(scmdbuf, False)

        ' As in the count query, parameters are added only to a command that has none and are then
        ' set by position.
        If cmAppointmentsSelect2.IDbCommand.Parameters.Count = 0 Then
            cmAppointmentsSelect2.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@StartDate", DbType.Date))
            cmAppointmentsSelect2.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@EndDate", DbType.Date))
        End If

        ' The query bounds come from the fields that Fill and FillPage set after ResetTime, not
        ' from the raw parameter array.
        cmAppointmentsSelect2.SetParameterDateObject(0, AV8StartDa)
        cmAppointmentsSelect2.SetParameterDateObject(1, AV9EndDate)

        cmAppointmentsSelect2.ErrorMask = cmAppointmentsSelect2.ErrorMask _
            Or ErrorMask.ZeroRowsAffected

        AppointmentsSelect2 = cmAppointmentsSelect2.FetchData()
        Dim rc As Integer = 0

        ' Only trailing spaces are removed, and only from the three client name columns.
        Dim charToTrim() As Char = { _
            " "c}

        ' The current record is handled before Read advances the reader, and Read's result becomes
        ' HasMoreRows for the next test. rc also stops the loop after maxRows rows. With maxRows
        ' of -1 the count never matches, so only the end of data stops it.
        While cmAppointmentsSelect2.HasMoreRows AndAlso rc <> maxRows
            m_AppointmentGUID = dsDefault.Db.GetGuidNE(AppointmentsSelect2, 0, m__AppointmentGUIDIsNull)
            m_ClientGUID = dsDefault.Db.GetGuidNE(AppointmentsSelect2, 1, m__ClientGUIDIsNull)
            m_AppointmentCreated = dsDefault.Db.GetDateTime(AppointmentsSelect2, 2, m__AppointmentCreatedIsNull)
            m_AppointmentCreatedBy = dsDefault.Db.GetInt32(AppointmentsSelect2, 3, m__AppointmentCreatedByIsNull)
            m_ReminderSent = dsDefault.Db.GetBoolean(AppointmentsSelect2, 4, m__ReminderSentIsNull)
            m_ClientHasArrived = dsDefault.Db.GetBoolean(AppointmentsSelect2, 5, m__ClientHasArrivedIsNull)
            m_AppointmentNotes = dsDefault.Db.GetString(AppointmentsSelect2, 6, m__AppointmentNotesIsNull)
            m_AppointmentConfirmationLetter = dsDefault.Db.GetBoolean(AppointmentsSelect2, 7, m__AppointmentConfirmationLetterIsNull)
            m_AppointmentStartTime = dsDefault.Db.GetDateTime(AppointmentsSelect2, 8, m__AppointmentStartTimeIsNull)
            m_AppointmentDate = dsDefault.Db.GetDateTime(AppointmentsSelect2, 9, m__AppointmentDateIsNull)
            m_AppointmentEndTime = dsDefault.Db.GetDateTime(AppointmentsSelect2, 10, m__AppointmentEndTimeIsNull)
            m_PractitionerID = dsDefault.Db.GetInt32(AppointmentsSelect2, 11, m__PractitionerIDIsNull)
            m_PractitionerFirstName = dsDefault.Db.GetString(AppointmentsSelect2, 12, m__PractitionerFirstNameIsNull)
            m_PractitionerLastName = dsDefault.Db.GetString(AppointmentsSelect2, 13, m__PractitionerLastNameIsNull)
            m_RecurrenceInfo = dsDefault.Db.GetString(AppointmentsSelect2, 14, m__RecurrenceInfoIsNull)
            m_ReminderInfo = dsDefault.Db.GetString(AppointmentsSelect2, 15, m__ReminderInfoIsNull)
            m_AppointmentConfirmationLetterDate = dsDefault.Db.GetDateTimeNE(AppointmentsSelect2, 16, m__AppointmentConfirmationLetterDateIsNull)
            m_AppointmentConfirmationLetterSent = dsDefault.Db.GetBoolean(AppointmentsSelect2, 17, m__AppointmentConfirmationLetterSentIsNull)
            m_AllDay = dsDefault.Db.GetBoolean(AppointmentsSelect2, 18, m__AllDayIsNull)
            m_StatusID = dsDefault.Db.GetInt32(AppointmentsSelect2, 19, m__StatusIDIsNull)
            m_LabelID = dsDefault.Db.GetInt32(AppointmentsSelect2, 20, m__LabelIDIsNull)
            m_TypeID = dsDefault.Db.GetInt32(AppointmentsSelect2, 21, m__TypeIDIsNull)
            m_AppointmentCancelled = dsDefault.Db.GetBoolean(AppointmentsSelect2, 22, m__AppointmentCancelledIsNull)
            m_AppointmentItemGUID = dsDefault.Db.GetGuid(AppointmentsSelect2, 23, m__AppointmentItemGUIDIsNull)
            m_ItemDescription = dsDefault.Db.GetStringNE(AppointmentsSelect2, 24, m__ItemDescriptionIsNull)
            m_AppointmentTypeID = dsDefault.Db.GetInt32(AppointmentsSelect2, 25, m__AppointmentTypeIDIsNull)
            m_CancellationReasonGUID = dsDefault.Db.GetGuidNE(AppointmentsSelect2, 26, m__CancellationReasonGUIDIsNull)
            m_OutlookEntryID = dsDefault.Db.GetStringNE(AppointmentsSelect2, 27, m__OutlookEntryIDIsNull)
            m_AppointmentReferralGUID = dsDefault.Db.GetGuidNE(AppointmentsSelect2, 28, m__AppointmentReferralGUIDIsNull)
            m_AppointmentGLGUID = dsDefault.Db.GetGuidNE(AppointmentsSelect2, 29, m__AppointmentGLGUIDIsNull)
            m_AppointmentInvoiced = dsDefault.Db.GetBoolean(AppointmentsSelect2, 30, m__AppointmentInvoicedIsNull)
            m_AppointmentLastUpdated = dsDefault.Db.GetDateTimeNE(AppointmentsSelect2, 31, m__AppointmentLastUpdatedIsNull)
            ' The client name columns come from the INNER JOIN on Client. An appointment without a
            ' matching client is not returned at all.
            m_LastName = dsDefault.Db.GetString(AppointmentsSelect2, 32, m__LastNameIsNull).TrimEnd(charToTrim)
            m_FirstName = dsDefault.Db.GetString(AppointmentsSelect2, 33, m__FirstNameIsNull).TrimEnd(charToTrim)
            m_PreferredName = dsDefault.Db.GetString(AppointmentsSelect2, 34, m__PreferredNameIsNull).TrimEnd(charToTrim)
            m_ClientFirstLastName = ""
            m_PractitionerFullName = ""
            ' Uses the preferred name only when it is non-empty after trimming. For example, Ann,
            ' Annie and Lee give "Ann (Annie) Lee", and a blank preferred name gives "Ann Lee". If
            ' either the first or the last name is NULL the result stays "".
            If Not (m__FirstNameIsNull) AndAlso Not (m__LastNameIsNull) AndAlso Not (m__PreferredNameIsNull) AndAlso Not (String.IsNullOrEmpty(m_PreferredName)) Then
                m_ClientFirstLastName = String.Format("{0} ({1}) {2}", m_FirstName, m_PreferredName, m_LastName)
            ElseIf Not (m__FirstNameIsNull) AndAlso Not (m__LastNameIsNull) Then
                m_ClientFirstLastName = String.Format("{0} {1}", m_FirstName, m_LastName)
            End If
            ' "first last" from the practitioner columns only when both are non-NULL. Otherwise it
            ' stays "".
            If Not (m__PractitionerFirstNameIsNull) AndAlso Not (m__PractitionerLastNameIsNull) Then
                m_PractitionerFullName = String.Concat(m_PractitionerFirstName, " ", m_PractitionerLastName)
            End If
            ' New rows come from the table's own factory so they carry its schema. The row is not
            ' part of the table until AddRowAppointments runs.
            rowAppointments = dpAppointmentsSet.Appointments.NewAppointmentsRow()
            ' Each column gets DBNull when its flag says the database value was NULL, and the
            ' buffered value otherwise.
            rowAppointments.Item("AppointmentGUID") = IIf(m__AppointmentGUIDIsNull, Convert.DBNull, m_AppointmentGUID)
            rowAppointments.Item("ClientGUID") = IIf(m__ClientGUIDIsNull, Convert.DBNull, m_ClientGUID)
            ' The two computed names are assigned directly, so they are never DBNull, only "" when
            ' they could not be built.
            rowAppointments.ClientFirstLastName = m_ClientFirstLastName
            rowAppointments.Item("AppointmentCreated") = IIf(m__AppointmentCreatedIsNull, Convert.DBNull, m_AppointmentCreated)
            rowAppointments.Item("AppointmentCreatedBy") = IIf(m__AppointmentCreatedByIsNull, Convert.DBNull, m_AppointmentCreatedBy)
            rowAppointments.Item("ReminderSent") = IIf(m__ReminderSentIsNull, Convert.DBNull, m_ReminderSent)
            rowAppointments.Item("ClientHasArrived") = IIf(m__ClientHasArrivedIsNull, Convert.DBNull, m_ClientHasArrived)
            rowAppointments.Item("AppointmentNotes") = IIf(m__AppointmentNotesIsNull, Convert.DBNull, m_AppointmentNotes)
            rowAppointments.Item("AppointmentConfirmationLetter") = IIf(m__AppointmentConfirmationLetterIsNull, Convert.DBNull, m_AppointmentConfirmationLetter)
            rowAppointments.Item("AppointmentStartTime") = IIf(m__AppointmentStartTimeIsNull, Convert.DBNull, m_AppointmentStartTime)
            rowAppointments.Item("AppointmentDate") = IIf(m__AppointmentDateIsNull, Convert.DBNull, m_AppointmentDate)
            rowAppointments.Item("AppointmentEndTime") = IIf(m__AppointmentEndTimeIsNull, Convert.DBNull, m_AppointmentEndTime)
            rowAppointments.Item("PractitionerID") = IIf(m__PractitionerIDIsNull, Convert.DBNull, m_PractitionerID)
            rowAppointments.Item("PractitionerFirstName") = IIf(m__PractitionerFirstNameIsNull, Convert.DBNull, m_PractitionerFirstName)
            rowAppointments.Item("PractitionerLastName") = IIf(m__PractitionerLastNameIsNull, Convert.DBNull, m_PractitionerLastName)
            rowAppointments.PractitionerFullName = m_PractitionerFullName
            rowAppointments.Item("RecurrenceInfo") = IIf(m__RecurrenceInfoIsNull, Convert.DBNull, m_RecurrenceInfo)
            rowAppointments.Item("ReminderInfo") = IIf(m__ReminderInfoIsNull, Convert.DBNull, m_ReminderInfo)
            rowAppointments.Item("AppointmentConfirmationLetterDate") = IIf(m__AppointmentConfirmationLetterDateIsNull, Convert.DBNull, m_AppointmentConfirmationLetterDate)
            rowAppointments.Item("AppointmentConfirmationLetterSent") = IIf(m__AppointmentConfirmationLetterSentIsNull, Convert.DBNull, m_AppointmentConfirmationLetterSent)
            rowAppointments.Item("AllDay") = IIf(m__AllDayIsNull, Convert.DBNull, m_AllDay)
            rowAppointments.Item("StatusID") = IIf(m__StatusIDIsNull, Convert.DBNull, m_StatusID)
            rowAppointments.Item("LabelID") = IIf(m__LabelIDIsNull, Convert.DBNull, m_LabelID)
            rowAppointments.Item("TypeID") = IIf(m__TypeIDIsNull, Convert.DBNull, m_TypeID)
            rowAppointments.Item("AppointmentCancelled") = IIf(m__AppointmentCancelledIsNull, Convert.DBNull, m_AppointmentCancelled)
            rowAppointments.Item("AppointmentItemGUID") = IIf(m__AppointmentItemGUIDIsNull, Convert.DBNull, m_AppointmentItemGUID)
            rowAppointments.Item("ItemDescription") = IIf(m__ItemDescriptionIsNull, Convert.DBNull, m_ItemDescription)
            rowAppointments.Item("AppointmentTypeID") = IIf(m__AppointmentTypeIDIsNull, Convert.DBNull, m_AppointmentTypeID)
            rowAppointments.Item("CancellationReasonGUID") = IIf(m__CancellationReasonGUIDIsNull, Convert.DBNull, m_CancellationReasonGUID)
            rowAppointments.Item("OutlookEntryID") = IIf(m__OutlookEntryIDIsNull, Convert.DBNull, m_OutlookEntryID)
            rowAppointments.Item("AppointmentReferralGUID") = IIf(m__AppointmentReferralGUIDIsNull, Convert.DBNull, m_AppointmentReferralGUID)
            rowAppointments.Item("AppointmentGLGUID") = IIf(m__AppointmentGLGUIDIsNull, Convert.DBNull, m_AppointmentGLGUID)
            rowAppointments.Item("AppointmentInvoiced") = IIf(m__AppointmentInvoicedIsNull, Convert.DBNull, m_AppointmentInvoiced)
            rowAppointments.Item("AppointmentLastUpdated") = IIf(m__AppointmentLastUpdatedIsNull, Convert.DBNull, m_AppointmentLastUpdated)

            ' Appends the row and accepts it before the next record overwrites the buffers.
            AddRowAppointments()
            rc = rc + 1
            cmAppointmentsSelect2.HasMoreRows = AppointmentsSelect2.Read()
        End While

        AppointmentsSelect2.Close()

        ' Disposes the data store as soon as the reader is done. Fill and FillPage call Cleanup
        ' again in their Finally blocks.
        Cleanup()

    End Sub

    ''' <summary>
    ''' Disposes the data store used for connections. It runs at the end of executePrivate and in
    ''' the Finally blocks of Fill, FillPage and GetRecordCount.
    ''' </summary>
    Protected Sub Cleanup()
        dsDefault.Dispose()

    End Sub

    ''' <summary>
    ''' AcceptChanges marks the added row Unchanged, so the filled table shows no pending inserts
    ''' afterwards.
    ''' </summary>
    Private Sub AddRowAppointments()

        dpAppointmentsSet.Appointments.AddAppointmentsRow(rowAppointments)
        rowAppointments.AcceptChanges()

    End Sub

    ''' <summary>
    ''' The getter returns the text as given, while the converted form in filterString feeds both
    ''' the fill and count WHERE clauses. It takes effect on the next Fill, FillPage or
    ''' GetRecordCount.
    ''' </summary>
    Public Property Filter() As String Implements IdpAppointmentsDataAdapter.Filter
        Get
            Return filterCondition
        End Get
        Set(ByVal Value As String)

            filterCondition = Value
            filterString = Deklarit.Data.QueryHelper.AddFilterString(filterCondition)

        End Set
    End Property


    ''' <summary>
    ''' Order is replaced by a new empty list, which means no ORDER BY.
    ''' </summary>
    Private Sub Init_order_Appointments()
        Order = New System.Collections.ArrayList


    End Sub

    ''' <summary>
    ''' Returns the aliased column text for an attribute. For example, ItemDescription gives
    ''' "T2.[ItemDescription]" and AppointmentGUID gives "TM1.[AppointmentGUID]".
    ''' </summary>
    Public Shared Function GetAttributeName(ByVal attribute As Attribute) As String

        Return attributeNames(attribute)

    End Function


    ''' <summary>
    ''' Puts the query bounds, paging counters and every per-row buffer and flag back to their
    ''' starting values before a fill. It also loads the resource managers.
    ''' </summary>
    Private Sub Initialize()
        resourceManager = Deklarit.Utils.ResourceManager.Instance
        resourceManagerTables = New ResourceManager("Tables", _
            Assembly.GetExecutingAssembly())

        AV8StartDa = System.DateTime.MinValue
        AV9EndDate = System.DateTime.MinValue
        scmdbuf = ""
        m_WhereString = ""
        m_RecordCount = 0
        sWhereSep = ""
        m_TopRowCount = 0
        m__AppointmentGUIDIsNull = False

        m_AppointmentGUID = System.Guid.Empty
        m__ClientGUIDIsNull = False

        m_ClientGUID = System.Guid.Empty
        m__AppointmentCreatedIsNull = False

        m_AppointmentCreated = System.DateTime.MinValue
        m__AppointmentCreatedByIsNull = False

        m_AppointmentCreatedBy = 0
        m__ReminderSentIsNull = False

        m_ReminderSent = False
        m__ClientHasArrivedIsNull = False

        m_ClientHasArrived = False
        m__AppointmentNotesIsNull = False

        m_AppointmentNotes = ""
        m__AppointmentConfirmationLetterIsNull = False

        m_AppointmentConfirmationLetter = False
        m__AppointmentStartTimeIsNull = False

        m_AppointmentStartTime = System.DateTime.MinValue
        m__AppointmentDateIsNull = False

        m_AppointmentDate = System.DateTime.MinValue
        m__AppointmentEndTimeIsNull = False

        m_AppointmentEndTime = System.DateTime.MinValue
        m__PractitionerIDIsNull = False

        m_PractitionerID = 0
        m__PractitionerFirstNameIsNull = False

        m_PractitionerFirstName = ""
        m__PractitionerLastNameIsNull = False

        m_PractitionerLastName = ""
        m__RecurrenceInfoIsNull = False

        m_RecurrenceInfo = ""
        m__ReminderInfoIsNull = False

        m_ReminderInfo = ""
        m__AppointmentConfirmationLetterDateIsNull = False

        m_AppointmentConfirmationLetterDate = System.DateTime.MinValue
        m__AppointmentConfirmationLetterSentIsNull = False

        m_AppointmentConfirmationLetterSent = False
        m__AllDayIsNull = False

        m_AllDay = False
        m__StatusIDIsNull = False

        m_StatusID = 0
        m__LabelIDIsNull = False

        m_LabelID = 0
        m__TypeIDIsNull = False

        m_TypeID = 0
        m__AppointmentCancelledIsNull = False

        m_AppointmentCancelled = False
        m__AppointmentItemGUIDIsNull = False

        m_AppointmentItemGUID = System.Guid.Empty
        m__ItemDescriptionIsNull = False

        m_ItemDescription = ""
        m__AppointmentTypeIDIsNull = False

        m_AppointmentTypeID = 0
        m__CancellationReasonGUIDIsNull = False

        m_CancellationReasonGUID = System.Guid.Empty
        m__OutlookEntryIDIsNull = False

        m_OutlookEntryID = ""
        m__AppointmentReferralGUIDIsNull = False

        m_AppointmentReferralGUID = System.Guid.Empty
        m__AppointmentGLGUIDIsNull = False

        m_AppointmentGLGUID = System.Guid.Empty
        m__AppointmentInvoicedIsNull = False

        m_AppointmentInvoiced = False
        m__AppointmentLastUpdatedIsNull = False

        m_AppointmentLastUpdated = System.DateTime.MinValue
        m__LastNameIsNull = False

        m_LastName = ""
        m__FirstNameIsNull = False

        m_FirstName = ""
        m__PreferredNameIsNull = False

        m_PreferredName = ""
        m_ClientFirstLastName = ""
        m_PractitionerFullName = ""
        ' The thread's transaction slot is consulted only when no transaction is already set. The
        ' value found is stored in Transaction, so it is reused by later calls on this instance.
        If Transaction Is Nothing Then
            Transaction = CType(Thread.GetData(Thread.GetNamedDataSlot(DeklaritTransaction.TransactionSlotName)), IDbTransaction)
        End If
    End Sub


End Class
End Namespace

#End If
