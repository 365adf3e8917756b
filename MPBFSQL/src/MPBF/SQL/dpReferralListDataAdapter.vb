' Reads referral rows for a date range from SQL Server, joined with each referral's reason,
' referrer, referral source and client, into the Referral table of a dpReferralListDataSet, either
' all at once or one page at a time, and can also count those rows. All Fill and FillPage
' overloads end in executePrivate. It builds the SELECT from the date condition, the optional
' Filter fragment and the ORDER BY text made from the Order list, then copies each row into the
' typed table along with computed name and remaining-quantity columns. The date range is kept in
' fillDataParameters, so the overloads without dates reuse the range of an earlier call or one set
' through GetFillParameters. Each fill first calls Initialize to reset the per-row buffers and
' pick up a thread-bound transaction, and ends in Cleanup. Writing back is not supported: Update
' always throws.
Option Strict Off
Option Explicit On

Imports System
Imports Deklarit.Data
Imports System.Data.SqlClient
Imports System.Collections

Namespace MPBF.SQL
    ''' <summary>
    ''' Read-only adapter: it implements the IDataAdapter fill members but rejects Update, and its
    ''' mapping and schema settings are fixed values.
    ''' </summary>
    Public Class dpReferralListDataAdapter
        Implements IDataAdapter, IdpReferralListDataAdapter
        ''' <summary>
        ''' Target data set of the current run; Fill and FillPage set it before executePrivate adds
        ''' rows to its Referral table.
        ''' </summary>
        Private dpReferralListSet As dpReferralListDataSet
        ''' <summary>
        ''' Transaction the connection is requested under; when it is Nothing at the start of a
        ''' fill, Initialize takes it from the thread's named data slot.
        ''' </summary>
        Private daCurrentTransaction As IDbTransaction

        Public Property Transaction() As IDbTransaction
            Get
                Return daCurrentTransaction
            End Get
            Set(value As IDbTransaction)
                daCurrentTransaction = value
            End Set
        End Property

        ''' <summary>
        ''' Raw condition exactly as given to the Filter setter; only the getter returns it.
        ''' </summary>
        Private filterCondition As String
        ''' <summary>
        ''' Prepared form of filterCondition, placed right after WHERE and ahead of the date test by
        ''' both queries; it is Nothing when Filter was never set, which VB string concatenation
        ''' treats as empty.
        ''' </summary>
        Private filterString As String
        Private filterStringCond As String
        ''' <summary>
        ''' ORDER BY text for the fill query, rebuilt from Order at construction and on each Fill or
        ''' FillPage; it is empty when Order is empty.
        ''' </summary>
        Private orderString As String
        ''' <summary>
        ''' Order text with each key's direction flipped, built from Order with AscendingOrder set
        ''' to False.
        ''' </summary>
        Private reverseOrderString As String

        ''' <summary>
        ''' Items are read back as OrderAttribute by GetOrderString, so only OrderAttribute
        ''' instances may be added.
        ''' </summary>
        Private orderArray As ArrayList

        Public Property Order() As ArrayList
            Get
                Return orderArray
            End Get
            Set(ByVal Value As ArrayList)
                orderArray = Value
            End Set
        End Property

        ''' <summary>
        ''' Turns the sort keys into an ORDER BY clause. For example, ReferralDate ascending
        ''' followed by ReferralReason descending gives " ORDER BY  T1.[ReferralDate],
        ''' T2.[ReferralReason] DESC" when AscendingOrder is True. With False, the DESC moves to the
        ''' first key instead.
        ''' </summary>
        Public Shared Function GetOrderString(ByVal ListOrder As ArrayList, ByVal AscendingOrder As Boolean) As String
            Dim CurrentOrder As OrderAttribute
            Dim SetOrder As String = ""
            Dim Comma As String = ""

            ' An empty list yields an empty string, so the query gets no ORDER BY at all; a list
            ' that is Nothing throws on Count.
            If ListOrder.Count > 0 Then
                Comma = " ORDER BY "
            End If

            For Each CurrentOrder In ListOrder
                ' A key is written without DESC when its own direction equals AscendingOrder, so
                ' passing False flips every key.
                If CurrentOrder.OrderAttributeAscending = AscendingOrder Then
                    SetOrder = SetOrder & Comma & " " & CurrentOrder.OrderAttributeString
                Else
                    SetOrder = SetOrder & Comma & " " & CurrentOrder.OrderAttributeString & " DESC"
                End If

                ' After the first key, the prefix changes from ORDER BY to a comma separator.
                Comma = ", "
            Next

            Return SetOrder

        End Function

        ''' <summary>
        ''' Always reports Passthrough; assignments are discarded.
        ''' </summary>
        Public Property MissingMappingAction() As System.Data.MissingMappingAction Implements System.Data.IDataAdapter.MissingMappingAction
            Get
                Return System.Data.MissingMappingAction.Passthrough
            End Get
            Set(ByVal Value As System.Data.MissingMappingAction)
            End Set
        End Property

        ''' <summary>
        ''' Always reports Ignore; the setter discards the value.
        ''' </summary>
        Public Property MissingSchemaAction() As System.Data.MissingSchemaAction Implements System.Data.IDataAdapter.MissingSchemaAction
            Get
                Return System.Data.MissingSchemaAction.Ignore
            End Get
            Set(ByVal Value As System.Data.MissingSchemaAction)
            End Set
        End Property

        ''' <summary>
        ''' Each read returns a new empty collection, so mappings added to it have no effect on any
        ''' fill.
        ''' </summary>
        Public ReadOnly Property TableMappings() As System.Data.ITableMappingCollection Implements System.Data.IDataAdapter.TableMappings
            Get
                Return New System.Data.Common.DataTableMappingCollection()
            End Get
        End Property

        ''' <summary>
        ''' Sortable columns. Each value is an index into attributeNames, so the enum and that array
        ''' must keep the same order and length, which is 17 entries each.
        ''' </summary>
        Public Enum Attribute
            ReferralGUID
            ClientGUID
            ReferrerGUID
            ReferrerProviderID
            ReferralDetails
            ReferralReasonGUID
            ReferralReason
            ReferralDate
            ReferralDurationMonths
            ReferralDurationNoOfVisits
            IsCurrentReferral
            ReferralSourceGUID
            ReferralSource
            EAPReferralNumber
            EAPReferralQtyUsed
            ReferralATAPSNo
            ReferralOrderNo
        End Enum

        ''' <summary>
        ''' One sort key for Order: the column, its direction, and the SQL column text looked up
        ''' from attributeNames at construction.
        ''' </summary>
        Public Class OrderAttribute
            Public OrderAttributeName As Attribute
            Public OrderAttributeAscending As Boolean
            Public OrderAttributeString As String

            Public Sub New(ByVal attributeName As Attribute, ByVal ascending As Boolean)
                Me.OrderAttributeName = attributeName
                Me.OrderAttributeAscending = ascending
                Me.OrderAttributeString = dpReferralListDataAdapter.attributeNames(OrderAttributeName)
            End Sub

            ''' <summary>
            ''' The single-argument form sorts ascending.
            ''' </summary>
            Public Sub New(ByVal attributeName As Attribute)
                Me.OrderAttributeName = attributeName
                Me.OrderAttributeAscending = True
                Me.OrderAttributeString = dpReferralListDataAdapter.attributeNames(OrderAttributeName)
            End Sub

        End Class

        ''' <summary>
        ''' Per-row buffers: executePrivate overwrites them for each row read before copying them
        ''' into a new ReferralRow, and Initialize resets them before each fill.
        ''' </summary>
        Private m_ReferralDurationMonths As Integer
        Private m_ReferralDurationNoOfVisits As Integer
        Private m_EAPReferralQtyUsed As Integer
        ''' <summary>
        ''' Computed rather than read: visit count minus used quantity.
        ''' </summary>
        Private m_EAPReferralQtyRemaining As Integer
        ''' <summary>
        ''' Data store for the SQL Server connection; it is built once in the constructor and
        ''' disposed by Cleanup at the end of each run.
        ''' </summary>
        Private dsDefault As DataStore
        Private resourceManager As System.Resources.ResourceManager
        Private resourceManagerTables As System.Resources.ResourceManager
        Private connDefault As ReadWriteConnection
        Private cmReferralSelect1 As ReadWriteCommand
        Private ReferralSelect1 As IDataReader
        Private scmdbuf As String
        Private m_WhereString As String
        ''' <summary>
        ''' Start and end of the range after ResetTime; these, not the raw arguments, are bound to
        ''' the fill query.
        ''' </summary>
        Private AV8StartDa As Date
        Private AV9EndDate As Date
        Dim m_ReferralDate As Date
        ''' <summary>
        ''' Null flags set by the dsDefault.Db getters for each column; when a flag is True, the
        ''' matching row column gets DBNull instead of the buffer value.
        ''' </summary>
        Private m__ReferralGUIDIsNull As Boolean
        Private m__ClientGUIDIsNull As Boolean
        Private m__ReferrerGUIDIsNull As Boolean
        Private m__ReferrerProviderIDIsNull As Boolean
        Private m__ReferralDetailsIsNull As Boolean
        Private m__ReferralReasonGUIDIsNull As Boolean
        Private m__ReferralReasonIsNull As Boolean
        Private m__ReferralDateIsNull As Boolean
        Private m__ReferralDurationMonthsIsNull As Boolean
        Private m__ReferralDurationNoOfVisitsIsNull As Boolean
        Private m__IsCurrentReferralIsNull As Boolean
        Private m_IsCurrentReferral As Boolean
        Private m__ReferralSourceGUIDIsNull As Boolean
        Private m__ReferralSourceIsNull As Boolean
        Private m__EAPReferralNumberIsNull As Boolean
        Private m__EAPReferralQtyUsedIsNull As Boolean
        Private m__ReferralATAPSNoIsNull As Boolean
        Private m__ReferralOrderNoIsNull As Boolean
        Private m__ReferrerLastNameIsNull As Boolean
        Private m__ReferrerFirstNameIsNull As Boolean
        Private m__LastNameIsNull As Boolean
        Private m__FirstNameIsNull As Boolean
        Private m_ReferralGUID As System.Guid
        Private m_ClientGUID As System.Guid
        Private m_ReferrerGUID As System.Guid
        Private m_ReferralDetails As String
        Private m_ReferrerProviderID As String
        Private m_ReferralReasonGUID As System.Guid
        Private m_ReferralReason As String
        Private m_ReferralSourceGUID As System.Guid
        Private m_ReferralSource As String
        Private m_EAPReferralNumber As String
        Private m_ReferralATAPSNo As String
        Private m_ReferralOrderNo As String
        Private m_ReferrerLastName As String
        Private m_ReferrerFirstName As String
        Private m_LastName As String
        Private m_FirstName As String
        Private m_ClientLastFirstName As String
        Private m_ClientFirstLastName As String
        Private m_ReferrerLastFirstName As String
        Private m_ReferrerFullName As String
        Private m_RecordCount As Integer
        Private fillDataParameters() As SqlParameter
        Private rowReferral As dpReferralListDataSet.ReferralRow
        Private ReferralSelect2 As IDataReader
        Private cmReferralSelect2 As ReadWriteCommand

        ''' <summary>
        ''' Builds the SQL Server data store from the configured connection string and the
        ''' transaction slot name, and starts with an empty Order, so both order strings stay empty
        ''' until keys are added.
        ''' </summary>
        Public Sub New()
            dsDefault = New DataStore(New SqlServer2005Handler(), "System.Data.SqlClient", Configuration.ConnectionString, DeklaritTransaction.TransactionSlotName)
            Init_order_Referral()
            orderString = GetOrderString(Order, True)
            reverseOrderString = GetOrderString(Order, False)
        End Sub

        ''' <summary>
        ''' Reads no schema from the database: it returns the data set's existing tables as an
        ''' array, whatever schemaType is, and a data set with no tables gives an empty array.
        ''' </summary>
        Public Overridable Function FillSchema(ByVal dataSet As System.Data.DataSet, ByVal schemaType As System.Data.SchemaType) As System.Data.DataTable() Implements System.Data.IDataAdapter.FillSchema
            Dim dataTables(dataSet.Tables.Count - 1) As DataTable
            dataSet.Tables.CopyTo(dataTables, 0)
            Return dataTables
        End Function
        ''' <summary>
        ''' Writing back is not supported; every call throws InvalidOperationException.
        ''' </summary>
        Public Overridable Function Update(ByVal dataSet As System.Data.DataSet) As Integer Implements System.Data.IDataAdapter.Update
            Throw New System.InvalidOperationException
        End Function
        ''' <summary>
        ''' Creates the two DateTime parameters on the first call only and returns the same array
        ''' afterwards, so a caller can set the range here for the date-less Fill and FillPage
        ''' overloads.
        ''' </summary>
        Public Overridable Function GetFillParameters() As System.Data.IDataParameter() Implements System.Data.IDataAdapter.GetFillParameters
            If fillDataParameters Is Nothing Then
                Dim StartDateParameter As New SqlParameter("@StartDate", SqlDbType.DateTime)
                Dim EndDateParameter As New SqlParameter("@EndDate", SqlDbType.DateTime)
                fillDataParameters = New SqlParameter() {StartDateParameter, EndDateParameter}
            End If

            Return fillDataParameters
        End Function

        ''' <summary>
        ''' Stores the range in the shared parameter array, creating the array if needed; this is
        ''' what lets a later date-less overload repeat the same range.
        ''' </summary>
        Private Sub SetFillParameters(ByVal startDate As Date, ByVal endDate As Date)
            If fillDataParameters Is Nothing Then
                GetFillParameters()
            End If
            fillDataParameters(0).Value = startDate
            fillDataParameters(1).Value = endDate
        End Sub

        ''' <summary>
        ''' Fills every row in the range: a maxRows of -1 never equals the row counter, so
        ''' executePrivate reads until the reader runs out. The return value is 0 however many rows
        ''' were added.
        ''' </summary>
        Public Overridable Overloads Function Fill(ByVal dataSet As dpReferralListDataSet, ByVal startDate As Date, ByVal endDate As Date) As Integer Implements IdpReferralListDataAdapter.Fill

            ' Buffers are reset and the transaction is resolved before the connection is
            ' requested, because GetReadWriteConnection receives daCurrentTransaction.
            Initialize()
            Try
                connDefault = dsDefault.GetReadWriteConnection(Me.daCurrentTransaction)

                Me.dpReferralListSet = dataSet

                'get the parameters
                SetFillParameters(startDate, endDate)
                ' The raw dates go only into fillDataParameters; the query binds these ResetTime
                ' results.
                AV8StartDa = Deklarit.Utils.DateTimeUtil.ResetTime(startDate)
                AV9EndDate = Deklarit.Utils.DateTimeUtil.ResetTime(endDate)


                ' Rebuilt here so that changes made to Order after construction take effect on
                ' this fill.
                Me.orderString = GetOrderString(Order, True)
                Me.reverseOrderString = GetOrderString(Order, False)


                Me.executePrivate(0, -1)
            Finally
                ' Runs whether or not the query throws, disposing the data store.
                Me.Cleanup()
            End Try
            Return 0

        End Function
        ''' <summary>
        ''' Same as Fill, but skips startRow rows and adds at most maxRows. For example, startRow 20
        ''' and maxRows 10 add the 21st to 30th rows in query order, and fewer rows when the range
        ''' holds under 30.
        ''' </summary>
        Public Overridable Overloads Function FillPage(ByVal dataSet As dpReferralListDataSet, ByVal startDate As Date, ByVal endDate As Date, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IdpReferralListDataAdapter.FillPage

            Initialize()

            Try
                connDefault = dsDefault.GetReadWriteConnection(Me.daCurrentTransaction)

                Me.dpReferralListSet = dataSet

                'get the parameters
                SetFillParameters(startDate, endDate)
                AV8StartDa = Deklarit.Utils.DateTimeUtil.ResetTime(startDate)
                AV9EndDate = Deklarit.Utils.DateTimeUtil.ResetTime(endDate)


                Me.orderString = GetOrderString(Order, True)
                Me.reverseOrderString = GetOrderString(Order, False)


                Me.executePrivate(startRow, maxRows)
            Finally
                Me.Cleanup()
            End Try
            Return 0

        End Function

        ''' <summary>
        ''' Counts rows whose ReferralDate is between the two dates, using the same joins as the
        ''' fill query. The Filter property is applied as well.
        ''' </summary>
        Public Overridable Function GetRecordCount(ByVal startDate As Date, ByVal endDate As Date) As Integer Implements IdpReferralListDataAdapter.GetRecordCount


            ' SetFillParameters runs first, so a later date-less Fill or FillPage reuses this same
            ' range.
            Try
                SetFillParameters(startDate, endDate)
                Return GetInternalRecordCount(startDate, endDate)

            Finally
                Me.Cleanup()
            End Try

        End Function


        Private Function GetInternalRecordCount(ByVal startDate As Date, ByVal endDate As Date) As Integer

            ' Uses the same joins and WHERE text as executePrivate but no ORDER BY, and returns a
            ' single count.
            connDefault = dsDefault.GetReadWriteConnection(Me.daCurrentTransaction)
            Dim sWhereString As String
            ' The Filter fragment sits between WHERE and the date test, so it must join onto that
            ' test; the range is inclusive at both ends.
            sWhereString = " WHERE " & filterString & "  T1.[ReferralDate] >= @StartDate and T1.[ReferralDate] <= @EndDate"
            ' The INNER JOIN with Client leaves out referrals without a matching client, while the
            ' LEFT JOINs keep referrals whose reason, referrer or source is missing.
            scmdbuf = "SELECT COUNT(*) FROM (((([Referral] T1 LEFT JOIN [ReferralReason] T2 ON T2.[ReferralReasonGUID] = T1.[ReferralReasonGUID]) LEFT JOIN [Referrers] T3 ON T3.[ReferrerGUID] = T1.[ReferrerGUID]) LEFT JOIN [ReferralSource] T4 ON T4.[ReferralSourceGUID] = T3.[ReferralSourceGUID]) INNER JOIN [Client] T5 ON T5.[ClientGUID] = T1.[ClientGUID])" & sWhereString & "  "
            cmReferralSelect1 = connDefault.GetNewCommand(scmdbuf, False)
            ' Parameters are added only when the command comes back without any; a command that
            ' already has both keeps them, and only their values are set below.
            If cmReferralSelect1.IDbCommand.Parameters.Count = 0 Then
                cmReferralSelect1.IDbCommand.Parameters.Add(New SqlParameter("@StartDate", SqlDbType.DateTime))
                cmReferralSelect1.IDbCommand.Parameters.Add(New SqlParameter("@EndDate", SqlDbType.DateTime))
            End If
            cmReferralSelect1.SetParameterDateObject(0, startDate)
            cmReferralSelect1.SetParameterDateObject(1, endDate)
            ' ORs NotFound into the command's existing error mask instead of replacing it.
            cmReferralSelect1.ErrorMask = cmReferralSelect1.ErrorMask Or ErrorMask.NotFound
            ReferralSelect1 = cmReferralSelect1.FetchData()
            ' A NULL in the single result column is counted as 0.
            If ReferralSelect1.IsDBNull(0) Then
                Me.m_RecordCount = 0
            Else
                Me.m_RecordCount = ReferralSelect1.GetInt32(0)
            End If
            ' Only the reader is closed here; the data store is disposed by the Finally block in
            ' GetRecordCount.
            ReferralSelect1.Close()
            Return Me.m_RecordCount

        End Function

        ''' <summary>
        ''' A data set of any other type than dpReferralListDataSet is filled through a new one and
        ''' merged.
        ''' </summary>
        Public Overridable Overloads Function Fill(ByVal dataSet As DataSet) As Integer Implements System.Data.IDataAdapter.Fill, IdpReferralListDataAdapter.Fill
            ' Typed data sets are filled directly. Any other DataSet gets a fresh
            ' dpReferralListDataSet that is filled and then merged into it, so the caller receives
            ' the Referral rows through Merge and the return value is 0.
            dpReferralListSet = TryCast(dataSet, dpReferralListDataSet)
            If Not dpReferralListSet Is Nothing Then
                ' Goes through the date-less overload, so a range must already be held in
                ' fillDataParameters.
                Return Me.Fill(dpReferralListSet)
            Else
                dpReferralListSet = New dpReferralListDataSet
                Me.Fill(dpReferralListSet)
                dataSet.Merge(dpReferralListSet)
                Return 0
            End If
        End Function

        ''' <summary>
        ''' Paged form of the DataSet overload, with the same direct-or-merge choice.
        ''' </summary>
        Public Overridable Overloads Function FillPage(ByVal dataSet As DataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IdpReferralListDataAdapter.FillPage
            dpReferralListSet = TryCast(dataSet, dpReferralListDataSet)
            If Not dpReferralListSet Is Nothing Then
                Return Me.FillPage(dpReferralListSet, startRow, maxRows)
            Else
                dpReferralListSet = New dpReferralListDataSet
                Me.FillPage(dpReferralListSet, startRow, maxRows)
                dataSet.Merge(dpReferralListSet)
                Return 0
            End If
        End Function

        ''' <summary>
        ''' Reuses the range held in fillDataParameters and throws ArgumentException when that array
        ''' was never created. The stored values pass through ToString and DateTime.Parse, so both
        ''' must have been assigned.
        ''' </summary>
        Public Overridable Overloads Function Fill(ByVal dataSet As dpReferralListDataSet) As Integer Implements IdpReferralListDataAdapter.Fill
            If Not Me.fillDataParameters Is Nothing Then
                Me.Fill(dataSet, DateTime.Parse(Me.fillDataParameters(0).Value.ToString), DateTime.Parse(Me.fillDataParameters(1).Value.ToString))
            Else
                Throw New ArgumentException
            End If
            Return 0
        End Function

        ''' <summary>
        ''' Paged counterpart of the date-less Fill, with the same requirement that a range was
        ''' stored first.
        ''' </summary>
        Public Overridable Overloads Function FillPage(ByVal dataSet As dpReferralListDataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IdpReferralListDataAdapter.FillPage
            If Not Me.fillDataParameters Is Nothing Then
                Me.FillPage(dataSet, DateTime.Parse(Me.fillDataParameters(0).Value.ToString), DateTime.Parse(Me.fillDataParameters(1).Value.ToString), startRow, maxRows)
            Else
                Throw New ArgumentException
            End If
            Return 0
        End Function

        '--------------------------------
        '    Referral Select Command
        '     fill Referral Table
        '--------------------------------

        Public Sub executePrivate(ByVal startRow As Integer, ByVal maxRows As Integer)

            ' Same WHERE layout as the count query; orderString follows it, so an empty Order
            ' leaves the row order to the server.
            m_WhereString = " WHERE " & filterString & "  T1.[ReferralDate] >= @StartDate and T1.[ReferralDate] <= @EndDate"
            ' Column positions in this SELECT are the ordinals read below, from 0 for ReferralGUID
            ' to 20 for FirstName, so adding or moving a column means renumbering every read.
            scmdbuf = "SELECT T1.[ReferralGUID], T1.[ClientGUID], T1.[ReferrerGUID], T3.[ReferrerProviderID], T1.[ReferralDetails], T1.[ReferralReasonGUID], T2.[ReferralReason], T1.[ReferralDate], T1.[ReferralDurationMonths], T1.[ReferralDurationNoOfVisits], T1.[IsCurrentReferral], T3.[ReferralSourceGUID], T4.[ReferralSource], T1.[EAPReferralNumber], T1.[EAPReferralQtyUsed], T1.[ReferralATAPSNo], T1.[ReferralOrderNo], T3.[ReferrerLastName], T3.[ReferrerFirstName], T5.[LastName], T5.[FirstName] FROM (((([Referral] T1 LEFT JOIN [ReferralReason] T2 ON T2.[ReferralReasonGUID] = T1.[ReferralReasonGUID]) LEFT JOIN [Referrers] T3 ON T3.[ReferrerGUID] = T1.[ReferrerGUID]) LEFT JOIN [ReferralSource] T4 ON T4.[ReferralSourceGUID] = T3.[ReferralSourceGUID]) INNER JOIN [Client] T5 ON T5.[ClientGUID] = T1.[ClientGUID])" & m_WhereString & " " & orderString & "  "
            cmReferralSelect2 = connDefault.GetNewCommand(scmdbuf, False)
            ' As in the count query, parameters are added only to a command that has none.
            If cmReferralSelect2.IDbCommand.Parameters.Count = 0 Then
                '(rdParam)  Adding parameter 0
                cmReferralSelect2.IDbCommand.Parameters.Add(New SqlParameter("@StartDate", SqlDbType.DateTime))
                '(rdParam)  Adding parameter 1
                cmReferralSelect2.IDbCommand.Parameters.Add(New SqlParameter("@EndDate", SqlDbType.DateTime))
            End If
            'parameters Date
            cmReferralSelect2.SetParameterDateObject(0, AV8StartDa)
            'parameters Date
            cmReferralSelect2.SetParameterDateObject(1, AV9EndDate)
            cmReferralSelect2.ErrorMask = cmReferralSelect2.ErrorMask Or ErrorMask.NotFound
            ReferralSelect2 = cmReferralSelect2.FetchData()


            'get to startRow
            While cmReferralSelect2.HasMoreRows And startRow > 0
                ' Skips rows one Read at a time; a startRow of 0 or less skips nothing, and the
                ' loop stops early if the rows run out.
                startRow = startRow - 1
                cmReferralSelect2.HasMoreRows = ReferralSelect2.Read()
            End While
            ' Counts the rows added so far; with maxRows -1 it never equals maxRows, and with
            ' maxRows 0 no row is added.
            Dim nTempRecCount As Integer = 0
            While cmReferralSelect2.HasMoreRows And (nTempRecCount <> maxRows)

                ' Each column is read by its ordinal, and the getter sets the matching null flag.
                m_ReferralGUID = dsDefault.Db.GetGuidNE(ReferralSelect2, 0, m__ReferralGUIDIsNull)
                m_ClientGUID = dsDefault.Db.GetGuidNE(ReferralSelect2, 1, m__ClientGUIDIsNull)
                m_ReferrerGUID = dsDefault.Db.GetGuidNE(ReferralSelect2, 2, m__ReferrerGUIDIsNull)
                m_ReferrerProviderID = dsDefault.Db.GetString(ReferralSelect2, 3, m__ReferrerProviderIDIsNull)
                m_ReferralDetails = dsDefault.Db.GetString(ReferralSelect2, 4, m__ReferralDetailsIsNull)
                m_ReferralReasonGUID = dsDefault.Db.GetGuidNE(ReferralSelect2, 5, m__ReferralReasonGUIDIsNull)
                m_ReferralReason = dsDefault.Db.GetString(ReferralSelect2, 6, m__ReferralReasonIsNull)
                m_ReferralDate = dsDefault.Db.GetDateTime(ReferralSelect2, 7, m__ReferralDateIsNull)
                m_ReferralDurationMonths = dsDefault.Db.GetInt32(ReferralSelect2, 8, m__ReferralDurationMonthsIsNull)
                m_ReferralDurationNoOfVisits = dsDefault.Db.GetInt32(ReferralSelect2, 9, m__ReferralDurationNoOfVisitsIsNull)
                m_IsCurrentReferral = dsDefault.Db.GetBoolean(ReferralSelect2, 10, m__IsCurrentReferralIsNull)
                m_ReferralSourceGUID = dsDefault.Db.GetGuidNE(ReferralSelect2, 11, m__ReferralSourceGUIDIsNull)
                m_ReferralSource = dsDefault.Db.GetString(ReferralSelect2, 12, m__ReferralSourceIsNull)
                m_EAPReferralNumber = dsDefault.Db.GetString(ReferralSelect2, 13, m__EAPReferralNumberIsNull)
                m_EAPReferralQtyUsed = dsDefault.Db.GetInt32(ReferralSelect2, 14, m__EAPReferralQtyUsedIsNull)
                m_ReferralATAPSNo = dsDefault.Db.GetString(ReferralSelect2, 15, m__ReferralATAPSNoIsNull)
                m_ReferralOrderNo = dsDefault.Db.GetString(ReferralSelect2, 16, m__ReferralOrderNoIsNull)
                m_ReferrerLastName = dsDefault.Db.GetString(ReferralSelect2, 17, m__ReferrerLastNameIsNull)
                m_ReferrerFirstName = dsDefault.Db.GetString(ReferralSelect2, 18, m__ReferrerFirstNameIsNull)
                ' Client names lose their trailing spaces before they are combined below.
                Me.m_LastName = dsDefault.Db.GetString(ReferralSelect2, 19, Me.m__LastNameIsNull).TrimEnd(New [Char]() {" "c})
                Me.m_FirstName = dsDefault.Db.GetString(ReferralSelect2, 20, Me.m__FirstNameIsNull).TrimEnd(New [Char]() {" "c})

                m_ReferralReason = dsDefault.Db.GetString(ReferralSelect2, 6, m__ReferralReasonIsNull)
                m_ReferrerProviderID = dsDefault.Db.GetString(ReferralSelect2, 3, m__ReferrerProviderIDIsNull)
                m_ReferralSourceGUID = dsDefault.Db.GetGuidNE(ReferralSelect2, 11, m__ReferralSourceGUIDIsNull)
                m_ReferrerLastName = dsDefault.Db.GetString(ReferralSelect2, 17, m__ReferrerLastNameIsNull)
                m_ReferrerFirstName = dsDefault.Db.GetString(ReferralSelect2, 18, m__ReferrerFirstNameIsNull)
                m_ReferralSource = dsDefault.Db.GetString(ReferralSelect2, 12, m__ReferralSourceIsNull)
                Me.m_LastName = dsDefault.Db.GetString(ReferralSelect2, 19, Me.m__LastNameIsNull).TrimEnd(New [Char]() {" "c})
                Me.m_FirstName = dsDefault.Db.GetString(ReferralSelect2, 20, Me.m__FirstNameIsNull).TrimEnd(New [Char]() {" "c})

                ' A combined name needs both parts. If either part is NULL, the result is an empty
                ' string rather than DBNull. A last name L and first name F give "L, F" here and
                ' "F L" in the next block.
                If Not Me.m__LastNameIsNull AndAlso Not Me.m__FirstNameIsNull Then
                    Me.m_ClientLastFirstName = Me.m_LastName & ", " & Me.m_FirstName
                Else
                    Me.m_ClientLastFirstName = ""
                End If

                If Not Me.m__FirstNameIsNull AndAlso Not Me.m__LastNameIsNull Then
                    Me.m_ClientFirstLastName = Me.m_FirstName & " " & Me.m_LastName
                Else
                    Me.m_ClientFirstLastName = ""
                End If

                ' Referrer names are combined the same way but are not trimmed first.
                If Not Me.m__ReferrerLastNameIsNull AndAlso Not Me.m__ReferrerFirstNameIsNull Then
                    Me.m_ReferrerLastFirstName = Me.m_ReferrerLastName & ", " & Me.m_ReferrerFirstName
                Else
                    Me.m_ReferrerLastFirstName = ""
                End If

                If Not Me.m__ReferrerFirstNameIsNull AndAlso Not Me.m__ReferrerLastNameIsNull Then
                    Me.m_ReferrerFullName = Me.m_ReferrerFirstName & " " & Me.m_ReferrerLastName
                Else
                    Me.m_ReferrerFullName = ""
                End If

                ' Remaining EAP quantity is the visit count minus the quantity used. For example,
                ' 10 visits with 3 used gives 7, and 5 with 7 used gives -2, since nothing clamps
                ' the result. It is 0 when either value is NULL.
                If Not Me.m__ReferralDurationNoOfVisitsIsNull AndAlso Not Me.m__EAPReferralQtyUsedIsNull Then
                    Me.m_EAPReferralQtyRemaining = Me.m_ReferralDurationNoOfVisits - Me.m_EAPReferralQtyUsed
                Else
                    Me.m_EAPReferralQtyRemaining = 0
                End If

                ' A new row from the typed table; it joins the table only in AddRowReferral.
                Me.rowReferral = Me.dpReferralListSet.Referral.NewReferralRow
                ' IIf evaluates both branches, so the buffer value is boxed even when the flag
                ' picks DBNull; the computed name and quantity columns are assigned directly and
                ' are never DBNull.
                Me.rowReferral("ReferralGUID") = CObj(IIf(Me.m__ReferralGUIDIsNull, CObj(DBNull.Value), Me.m_ReferralGUID))
                Me.rowReferral("ClientGUID") = CObj(IIf(Me.m__ClientGUIDIsNull, CObj(DBNull.Value), Me.m_ClientGUID))
                Me.rowReferral.ClientFirstLastName = Me.m_ClientFirstLastName
                Me.rowReferral.ClientLastFirstName = Me.m_ClientLastFirstName
                Me.rowReferral("ReferrerGUID") = CObj(IIf(Me.m__ReferrerGUIDIsNull, CObj(DBNull.Value), Me.m_ReferrerGUID))
                Me.rowReferral("ReferrerProviderID") = CObj(IIf(Me.m__ReferrerProviderIDIsNull, CObj(DBNull.Value), Me.m_ReferrerProviderID))
                Me.rowReferral.ReferrerFullName = Me.m_ReferrerFullName
                Me.rowReferral.ReferrerLastFirstName = Me.m_ReferrerLastFirstName
                Me.rowReferral("ReferralDetails") = CObj(IIf(Me.m__ReferralDetailsIsNull, CObj(DBNull.Value), Me.m_ReferralDetails))
                Me.rowReferral("ReferralReasonGUID") = CObj(IIf(Me.m__ReferralReasonGUIDIsNull, CObj(DBNull.Value), Me.m_ReferralReasonGUID))
                Me.rowReferral("ReferralReason") = CObj(IIf(Me.m__ReferralReasonIsNull, CObj(DBNull.Value), Me.m_ReferralReason))
                Me.rowReferral("ReferralDate") = CObj(IIf(Me.m__ReferralDateIsNull, CObj(DBNull.Value), Me.m_ReferralDate))
                Me.rowReferral("ReferralDurationMonths") = CObj(IIf(Me.m__ReferralDurationMonthsIsNull, CObj(DBNull.Value), Me.m_ReferralDurationMonths))
                Me.rowReferral("ReferralDurationNoOfVisits") = CObj(IIf(Me.m__ReferralDurationNoOfVisitsIsNull, CObj(DBNull.Value), Me.m_ReferralDurationNoOfVisits))
                Me.rowReferral("IsCurrentReferral") = CObj(IIf(Me.m__IsCurrentReferralIsNull, CObj(DBNull.Value), Me.m_IsCurrentReferral))
                Me.rowReferral("ReferralSourceGUID") = CObj(IIf(Me.m__ReferralSourceGUIDIsNull, CObj(DBNull.Value), Me.m_ReferralSourceGUID))
                Me.rowReferral("ReferralSource") = CObj(IIf(Me.m__ReferralSourceIsNull, CObj(DBNull.Value), Me.m_ReferralSource))
                Me.rowReferral("EAPReferralNumber") = CObj(IIf(Me.m__EAPReferralNumberIsNull, CObj(DBNull.Value), Me.m_EAPReferralNumber))
                Me.rowReferral("EAPReferralQtyUsed") = CObj(IIf(Me.m__EAPReferralQtyUsedIsNull, CObj(DBNull.Value), Me.m_EAPReferralQtyUsed))
                Me.rowReferral.EAPReferralQtyRemaining = Me.m_EAPReferralQtyRemaining
                Me.rowReferral("ReferralATAPSNo") = CObj(IIf(Me.m__ReferralATAPSNoIsNull, CObj(DBNull.Value), Me.m_ReferralATAPSNo))
                Me.rowReferral("ReferralOrderNo") = CObj(IIf(Me.m__ReferralOrderNoIsNull, CObj(DBNull.Value), Me.m_ReferralOrderNo))
                Me.AddRowReferral()

                nTempRecCount = nTempRecCount + 1
                ' Advances the reader and records whether another row exists, which both loop
                ' conditions test.
                cmReferralSelect2.HasMoreRows = ReferralSelect2.Read()

            End While

            ' The reader is closed before the data store is disposed; Fill and FillPage also call
            ' Cleanup in their Finally blocks.
            ReferralSelect2.Close()
            Cleanup()

        End Sub
        ''' <summary>
        ''' Disposes dsDefault; it is called at the end of executePrivate and from the Finally
        ''' blocks of Fill, FillPage and GetRecordCount.
        ''' </summary>
        Protected Sub Cleanup()
            dsDefault.Dispose()
        End Sub


        ''' <summary>
        ''' AcceptChanges marks the added row Unchanged, so the filled data set does not list these
        ''' rows as pending inserts.
        ''' </summary>
        Private Sub AddRowReferral()
            dpReferralListSet.Referral.AddReferralRow(rowReferral)
            rowReferral.AcceptChanges()
        End Sub

        ''' <summary>
        ''' Setting it stores both the raw condition and its prepared WHERE fragment; because both
        ''' queries are built at run time, the change takes effect on the next fill or count.
        ''' </summary>
        Public Property Filter() As String Implements IdpReferralListDataAdapter.Filter
            Get
                Return filterCondition
            End Get
            Set(ByVal Value As String)
                filterCondition = Value
                filterString = QueryHelper.AddFilterString(filterCondition)

            End Set
        End Property

        Private Sub Init_order_Referral()
            Order = New ArrayList
        End Sub

        ''' <summary>
        ''' SQL column text for each Attribute, indexed by enum value. The T1 to T4 aliases name the
        ''' joined tables of the fill query, so these texts are valid only inside that query's FROM.
        ''' </summary>
        Private Shared attributeNames() As String = {"T1.[ReferralGUID]", "T1.[ClientGUID]", "T1.[ReferrerGUID]", "T3.[ReferrerProviderID]", "T1.[ReferralDetails]", "T1.[ReferralReasonGUID]", "T2.[ReferralReason]", "T1.[ReferralDate]", "T1.[ReferralDurationMonths]", "T1.[ReferralDurationNoOfVisits]", "T1.[IsCurrentReferral]", "T3.[ReferralSourceGUID]", "T4.[ReferralSource]", "T1.[EAPReferralNumber]", "T1.[EAPReferralQtyUsed]", "T1.[ReferralATAPSNo]", "T1.[ReferralOrderNo]"}

        ''' <summary>
        ''' Indexes the array directly, so a value outside the enum range throws
        ''' IndexOutOfRangeException.
        ''' </summary>
        Public Shared Function GetAttributeName(ByVal attributeValue As Attribute) As String
            Return attributeNames(attributeValue)
        End Function

        ''' <summary>
        ''' Clears every per-row buffer and null flag so that no value from an earlier fill carries
        ''' into this one, and loads the resource managers.
        ''' </summary>
        Private Sub Initialize()
            resourceManager = Deklarit.Utils.ResourceManager.Instance
            resourceManagerTables = New System.Resources.ResourceManager("Tables", System.Reflection.Assembly.GetExecutingAssembly())
            AV8StartDa = Nothing
            AV9EndDate = Nothing
            scmdbuf = ""
            m_WhereString = ""
            Me.m_RecordCount = 0
            m__ReferralGUIDIsNull = False
            m_ReferralGUID = Nothing
            m__ClientGUIDIsNull = False
            m_ClientGUID = Nothing
            m__ReferrerGUIDIsNull = False
            m_ReferrerGUID = Nothing
            m__ReferrerProviderIDIsNull = False
            m_ReferrerProviderID = ""
            m__ReferralDetailsIsNull = False
            m_ReferralDetails = ""
            m__ReferralReasonGUIDIsNull = False
            m_ReferralReasonGUID = Nothing
            m__ReferralReasonIsNull = False
            m_ReferralReason = ""
            m__ReferralDateIsNull = False
            m_ReferralDate = Nothing
            m__ReferralDurationMonthsIsNull = False
            m_ReferralDurationMonths = 0
            m__ReferralDurationNoOfVisitsIsNull = False
            m_ReferralDurationNoOfVisits = 0
            m__IsCurrentReferralIsNull = False
            m_IsCurrentReferral = Nothing
            m__ReferralSourceGUIDIsNull = False
            m_ReferralSourceGUID = Nothing
            m__ReferralSourceIsNull = False
            m_ReferralSource = ""
            m__EAPReferralNumberIsNull = False
            m_EAPReferralNumber = ""
            m__EAPReferralQtyUsedIsNull = False
            m_EAPReferralQtyUsed = 0
            m__ReferralATAPSNoIsNull = False
            m_ReferralATAPSNo = ""
            m__ReferralOrderNoIsNull = False
            m_ReferralOrderNo = ""
            m__ReferrerLastNameIsNull = False
            m_ReferrerLastName = ""
            m__ReferrerFirstNameIsNull = False
            m_ReferrerFirstName = ""
            Me.m__LastNameIsNull = False
            Me.m_LastName = ""
            Me.m__FirstNameIsNull = False
            Me.m_FirstName = ""
            Me.m_ClientLastFirstName = ""
            Me.m_ClientFirstLastName = ""
            Me.m_ReferrerLastFirstName = ""
            Me.m_ReferrerFullName = ""
            Me.m_EAPReferralQtyRemaining = 0
            ' A Transaction set explicitly takes priority; otherwise the value stored in the
            ' thread's named data slot is used, and that value may be Nothing.
            If Transaction Is Nothing Then
                Transaction = Threading.Thread.GetData(Threading.Thread.GetNamedDataSlot(DeklaritTransaction.TransactionSlotName))
            End If

        End Sub

    End Class
End Namespace
