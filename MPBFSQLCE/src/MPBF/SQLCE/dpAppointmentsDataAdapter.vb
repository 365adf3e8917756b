' Loads appointment rows from a SQL Server Compact database into the Appointments table of a typed
' AppointmentsDataSet, joined with item, practitioner and client data, for a date range or one
' page of it. Each dated Fill or FillPage first resets per-row state in Initialize and opens a
' connection on the current transaction. It then stores the dates for later parameterless calls,
' builds the ORDER BY text from Order, and hands off to executePrivate, which runs the query and
' copies each reader row into a new data row. The Filter text and Order entries kept on the
' instance shape both that query and GetRecordCount's count. The adapter only reads, and Update
' throws.
Imports System
Imports System.Configuration
Imports System.Data
Imports System.Data.SqlServerCe
Imports Deklarit.Data.SqlCeHandler
Imports Microsoft.Practices.EnterpriseLibrary.Common.Configuration
Imports Deklarit.Data
Imports Deklarit.DBAccess
Imports Deklarit.Utils
Imports System.Reflection
Imports System.Resources


Namespace MPBF.SQLCE

''' <summary>
''' Serves both the standard IDataAdapter contract and the project interface, and routes several
''' interface members to the typed overloads further down.
''' </summary>
Public Class dpAppointmentsDataAdapter
    Implements System.Data.IDataAdapter
    Implements vellaLix.MPBF.IdpAppointmentsDataAdapter

    ''' <summary>
    ''' The set being filled. executePrivate adds rows to its Appointments table, so it must be
    ''' assigned before executePrivate runs.
    ''' </summary>
    Private dpAppointmentsSet As AppointmentsDataSet
    ''' <summary>
    ''' Passed to GetReadWriteConnection by every fill and count. Initialize fills it from the
    ''' thread slot when it is empty.
    ''' </summary>
    Private daCurrentTransaction As IDbTransaction
    Private filterCondition As String
    ''' <summary>
    ''' SQL form of Filter, placed between WHERE and the date test. It stays Nothing until Filter is
    ''' set, and VB concatenates Nothing as empty text, so the WHERE clause then holds only the date
    ''' test.
    ''' </summary>
    Private filterString As String
    Private filterStringCond As String

    ''' <summary>
    ''' Appended after the WHERE clause in executePrivate. It is empty when Order has no entries,
    ''' and rows then come back in whatever order the database returns them.
    ''' </summary>
    Private orderString As String
    Private reverseOrderString As String

    'output parameters
    Private orderArray As ArrayList
    ''' <summary>
    ''' Holds the last StartDate and EndDate given to a dated call. The parameterless Fill and
    ''' FillPage parse their dates back out of these two values.
    ''' </summary>
    Private fillDataParameters As SqlCeParameter()

    'output properties

    Private rowAppointments As AppointmentsDataSet.AppointmentsRow

    Private m_RecordCount As Integer
    Private m_AppointmentCreatedBy As Integer
    Private m_PractitionerID As Integer
    Private m_StatusID As Integer
    Private m_LabelID As Integer
    Private m_TypeID As Integer
    Private m_AppointmentTypeID As Integer

    'end of output properties
    'locals for generated code


    Private scmdbuf As String
    Private m_WhereString As String
    Private m_AppointmentCreated As Date
    Private m_AppointmentStartTime As Date
    Private m_AppointmentEndTime As Date
    Private m_AppointmentLastUpdated As Date
    ''' <summary>
    ''' The dates bound to executePrivate's query, set from the fill arguments through
    ''' DateTimeUtil.ResetTime. Initialize puts both back to DateTime.MinValue.
    ''' </summary>
    Private AV8StartDa As Date
    Private AV9EndDate As Date
    Private m_AppointmentDate As Date
    Private m_AppointmentConfirmationLetterDate As Date
    ''' <summary>
    ''' Each IsNull flag is set by the matching Db getter for the current reader row. It decides
    ''' whether the data row gets DBNull or the value held in the paired field.
    ''' </summary>
    Private m__AppointmentGUIDIsNull As Boolean
    Private m__ClientGUIDIsNull As Boolean
    Private m__AppointmentCreatedIsNull As Boolean
    Private m__AppointmentCreatedByIsNull As Boolean
    Private m__ReminderSentIsNull As Boolean
    Private m_ReminderSent As Boolean
    Private m__ClientHasArrivedIsNull As Boolean
    Private m_ClientHasArrived As Boolean
    Private m__AppointmentNotesIsNull As Boolean
    Private m__AppointmentConfirmationLetterIsNull As Boolean
    Private m_AppointmentConfirmationLetter As Boolean
    Private m__AppointmentStartTimeIsNull As Boolean
    Private m__AppointmentDateIsNull As Boolean
    Private m__AppointmentEndTimeIsNull As Boolean
    Private m__PractitionerIDIsNull As Boolean
    Private m__PractitionerFirstNameIsNull As Boolean
    Private m__PractitionerLastNameIsNull As Boolean
    Private m__RecurrenceInfoIsNull As Boolean
    Private m__ReminderInfoIsNull As Boolean
    Private m__AppointmentConfirmationLetterDateIsNull As Boolean
    Private m__AppointmentConfirmationLetterSentIsNull As Boolean
    Private m_AppointmentConfirmationLetterSent As Boolean
    Private m__AllDayIsNull As Boolean
    Private m_AllDay As Boolean
    Private m__StatusIDIsNull As Boolean
    Private m__LabelIDIsNull As Boolean
    Private m__TypeIDIsNull As Boolean
    Private m__AppointmentCancelledIsNull As Boolean
    Private m_AppointmentCancelled As Boolean
    Private m__AppointmentItemGUIDIsNull As Boolean
    Private m__ItemDescriptionIsNull As Boolean
    Private m__AppointmentTypeIDIsNull As Boolean
    Private m__CancellationReasonGUIDIsNull As Boolean
    Private m__OutlookEntryIDIsNull As Boolean
    Private m__AppointmentReferralGUIDIsNull As Boolean
    Private m__AppointmentGLGUIDIsNull As Boolean
    Private m__AppointmentInvoicedIsNull As Boolean
    Private m_AppointmentInvoiced As Boolean
    Private m__AppointmentLastUpdatedIsNull As Boolean
    Private m__LastNameIsNull As Boolean
    Private m__FirstNameIsNull As Boolean
    Private m_AppointmentNotes As String
    Private m_RecurrenceInfo As String
    Private m_ReminderInfo As String
    Private m_PractitionerFirstName As String
    Private m_PractitionerLastName As String
    Private m_ItemDescription As String
    Private m_OutlookEntryID As String
    Private m_LastName As String
    Private m_FirstName As String
    Private m_ClientFirstLastName As String
    Private m_PractitionerFullName As String
    Private m_AppointmentGUID As Guid
    Private m_ClientGUID As Guid
    Private m_AppointmentItemGUID As Guid
    Private m_CancellationReasonGUID As Guid
    Private m_AppointmentReferralGUID As Guid
    Private m_AppointmentGLGUID As Guid

    ''' <summary>
    ''' Created once in the constructor and disposed by Cleanup after each fill or count.
    ''' </summary>
    Private dsDefault As DataStore
    Private resourceManager As System.Resources.ResourceManager
    Private resourceManagerTables As System.Resources.ResourceManager

    Private connDefault As ReadWriteConnection
    ''' <summary>
    ''' Select1 and its reader run the count query; Select2 and its reader run the row query.
    ''' </summary>
    Private cmAppointmentsSelect1 As ReadWriteCommand
    Private AppointmentsSelect1 As IDataReader
    Private cmAppointmentsSelect2 As ReadWriteCommand
    Private AppointmentsSelect2 As IDataReader

    ''' <summary>
    ''' Order starts as an empty list, so both order strings start empty. The fills rebuild them, so
    ''' entries added to Order later still take effect.
    ''' </summary>
    Public Sub New()
        dsDefault = New DataStore(New SqlCeHandler(), Configuration.ConnectionString, DeklaritTransaction.TransactionSlotName)

        Init_order_Appointments()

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

    ''' <summary>
    ''' Holds OrderAttribute items. GetOrderString converts every entry to OrderAttribute, so an
    ''' element of another type makes the next fill throw.
    ''' </summary>
    Public Property Order() As ArrayList
        Get
            Return (orderArray)
        End Get
        Set(ByVal value As ArrayList)
            orderArray = value
        End Set
    End Property
    '------- Order 
    Public enum Attribute
        ''' <summary>
        ''' Each member's ordinal indexes attributeNames, so the members and that array must stay in
        ''' the same order.
        ''' </summary>
        AppointmentGUID
        ClientGUID
        AppointmentCreated
        AppointmentCreatedBy
        ReminderSent
        ClientHasArrived
        AppointmentNotes
        AppointmentConfirmationLetter
        AppointmentStartTime
        AppointmentDate
        AppointmentEndTime
        PractitionerID
        PractitionerFirstName
        PractitionerLastName
        RecurrenceInfo
        ReminderInfo
        AppointmentConfirmationLetterDate
        AppointmentConfirmationLetterSent
        AllDay
        StatusID
        LabelID
        TypeID
        AppointmentCancelled
        AppointmentItemGUID
        ItemDescription
        AppointmentTypeID
        CancellationReasonGUID
        OutlookEntryID
        AppointmentReferralGUID
        AppointmentGLGUID
        AppointmentInvoiced
        AppointmentLastUpdated
    End Enum

    '------------------------------------------------------------------- 
    Public class OrderAttribute
        ''' <summary>
        ''' OrderAttributeString is looked up once, at construction. Changing OrderAttributeName
        ''' afterwards does not update it.
        ''' </summary>
        Public OrderAttributeName as Attribute
        Public OrderAttributeAscending as Boolean
        Public OrderAttributeString as String
        Public Sub New (orderAttributeName as Attribute, orderAttributeAscending as Boolean)
            Me.OrderAttributeName = orderAttributeName
            Me.OrderAttributeAscending = orderAttributeAscending
            Me.OrderAttributeString = attributeNames(OrderAttributeName)
        End Sub
        ''' <summary>
        ''' Defaults to ascending.
        ''' </summary>
        Public Sub New (orderAttributeName as Attribute)
            Me.OrderAttributeName = orderAttributeName
            Me.OrderAttributeAscending = True
            Me.OrderAttributeString = attributeNames(OrderAttributeName)
        End Sub
    End Class
    
    '------------------------------------------------------------------- 
    Public Shared Function GetOrderString(ListOrder as ArrayList, ascendingOrder as Boolean) as String
        Dim Order as OrderAttribute
        Dim orderstring As String = ""
        Dim Commastring as String = ""
        
        ' Example: entries AppointmentDate ascending and PractitionerID descending, with
        ' ascendingOrder True, give " ORDER BY  T1.[AppointmentDate],  T1.[PractitionerID] DESC".
        ' With False, the DESC moves to the first column instead. An empty list returns an empty
        ' string.
        If (ListOrder.Count > 0) Then Commastring = " ORDER BY "
        For Each Order In ListOrder
           ' An entry is written bare when its direction equals ascendingOrder and with DESC
           ' otherwise, so passing False flips every column.
           If (Order.OrderAttributeAscending = ascendingOrder) Then
               orderstring = orderstring + Commastring + " " + Order.OrderAttributeString
           Else
               orderstring = orderstring + Commastring + " " + _
               Order.OrderAttributeString + " DESC"
           End IF 
           ' Every entry after the first is joined to the text by a comma.
           Commastring = ", "
        Next
        Return (orderstring)
    End Function

    ''' <summary>
    ''' The setters here and in MissingSchemaAction discard the value; the getters return fixed
    ''' actions.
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

    Public ReadOnly Property TableMappings() As System.Data.ITableMappingCollection Implements System.Data.IDataAdapter.TableMappings
        Get
            ' A new, empty collection is returned on each read, so mappings added to it are not
            ' kept.
            Return New System.Data.Common.DataTableMappingCollection()
        End Get
    End Property

    Public Overridable Function FillSchema(ByVal dataSet As DataSet, ByVal schemaType As System.Data.SchemaType) As DataTable() Implements System.Data.IDataAdapter.FillSchema
        ' Reads no database schema and returns the set's existing tables. A set with no tables
        ' gives a zero-length array, since the upper bound is then -1.
        Dim dataTables(dataSet.Tables.Count - 1) As DataTable
        dataSet.Tables.CopyTo(dataTables, 0)
        Return (dataTables)
    End Function


    Public Overridable Function Update(ByVal dataSet As System.Data.DataSet) As Integer Implements System.Data.IDataAdapter.Update
        ' The adapter only reads, so any Update call throws.
        Throw New InvalidOperationException()
    End Function

    Public Overridable Function GetFillParameters() As System.Data.IDataParameter() Implements System.Data.IDataAdapter.GetFillParameters
        ' Created once, and the same array is returned afterwards. SetFillParameters stores its
        ' values on every call.
        If fillDataParameters Is Nothing Then
            Dim startDate As New SqlCeParameter("StartDate", System.Data.SqlDbType.DateTime)
            Dim endDate As New SqlCeParameter("EndDate", System.Data.SqlDbType.DateTime)
            fillDataParameters = New SqlCeParameter() {startDate, endDate}
        End If
        Return (fillDataParameters)
    End Function

    ''' <summary>
    ''' The parameter array is built on the first call; every call stores its dates, which the
    ''' parameterless Fill and FillPage overloads reuse. The dated fills still query with their own
    ''' arguments.
    ''' </summary>
    Private Sub SetFillParameters(ByVal startDate As Date, ByVal endDate As Date)
        If fillDataParameters Is Nothing Then
            GetFillParameters()
        End If
        fillDataParameters(0).Value = startDate
        fillDataParameters(1).Value = endDate
    End Sub

    ''' <summary>
    ''' Rows are appended to dataSet.Appointments without clearing it, and the return value is 0
    ''' whatever the number of rows loaded.
    ''' </summary>
    Public Overloads Overridable Function Fill(ByVal dataSet As AppointmentsDataSet, ByVal startDate As Date, ByVal endDate As Date) As Integer Implements IdpAppointmentsDataAdapter.Fill
        ' Must come first. It clears every per-row field and may take the transaction from the
        ' thread slot before the connection is opened with it.
        Initialize()

        'begin generated code
        Try
            ' GetReadWriteConnection is given the current transaction, so the query runs inside it
            ' when one is set.
            connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
            dpAppointmentsSet = dataSet
            SetFillParameters(startDate, endDate)


            ' Only these reset copies reach the row query; the raw dates go into the stored
            ' parameters.
            AV8StartDa = DateTimeUtil.ResetTime(startDate)

            AV9EndDate = DateTimeUtil.ResetTime(endDate)

                ' Rebuilt on each call, so the current contents of Order decide the sort.
                orderString = GetOrderString(Order, True)
                reverseOrderString = GetOrderString(Order, False)

            ' Start row 0 skips nothing. Max -1 means no limit, because the row counter counts up
            ' from zero and never reaches -1.
            executePrivate(0, -1)
        Finally
            ' Runs even when the query throws, so the data store is disposed on every path.
            Cleanup()            
        End Try

        Return (0)
    End Function
    '------------------------------------------------------------------- 
    Public Overloads Overridable Function FillPage(ByVal dataSet As AppointmentsDataSet, ByVal startDate As Date, ByVal endDate As Date, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IdpAppointmentsDataAdapter.FillPage
        Initialize()


        Try
            connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
            dpAppointmentsSet = dataSet
            SetFillParameters(startDate, endDate)

            AV8StartDa = DateTimeUtil.ResetTime(startDate)

            AV9EndDate = DateTimeUtil.ResetTime(endDate)

            orderString = GetOrderString(Order, True)
            reverseOrderString = GetOrderString(Order, False)

            executePrivate(startRow, maxRows)
        Finally
            Cleanup()
        End Try

        Return (0)
    End Function

    ''' <summary>
    ''' Does not call Initialize, so Transaction stays whatever was last set or picked up by a fill.
    ''' </summary>
    Public Overridable Function GetRecordCount(ByVal startDate As Date, ByVal endDate As Date) As Integer Implements IdpAppointmentsDataAdapter.GetRecordCount
        Try
            SetFillParameters(startDate, endDate)
            Return GetInternalRecordCount(startDate, endDate)
        Finally
            Cleanup()
        End Try
    End Function

    Private Function GetInternalRecordCount(ByVal startDate As Date, ByVal endDate As Date) As Integer
        connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
        ' Uses the same joins and Filter condition as executePrivate, but binds the dates as passed
        ' rather than after ResetTime, so the count can differ from what Fill loads.
        ' Both bounds are inclusive, and rows with TypeID 1 are counted whatever their date. The
        ' INNER JOINs leave out appointments with no matching practitioner or client. The LEFT
        ' JOIN keeps those with no item.
        Dim m_WhereString As String = " WHERE " & filterString & "  (( T1.[AppointmentDate] >= ? and T1.[AppointmentDate] <= ?) or T1.[TypeID] = 1)"
        scmdbuf = "SELECT COUNT(*) FROM ((([Appointments] T1 LEFT JOIN [Items] T2 ON T2.[ItemGUID] = T1.[AppointmentItemGUID]) INNER JOIN [Users] T3 ON T3.[UserID] = T1.[PractitionerID]) INNER JOIN [Client] T4 ON T4.[ClientGUID] = T1.[ClientGUID])" & m_WhereString & "  "
        cmAppointmentsSelect1 = connDefault.GetNewCommand(scmdbuf, False)
        If cmAppointmentsSelect1.IDbCommand.Parameters.Count = 0 Then
            'Create Parameters
            'with the values passed to the fill procedure', not the current values of those params
            cmAppointmentsSelect1.IDbCommand.Parameters.Add(New SqlCeParameter("StartDate", System.Data.SqlDbType.DateTime))
            cmAppointmentsSelect1.IDbCommand.Parameters.Add(New SqlCeParameter("EndDate", System.Data.SqlDbType.DateTime))
        End If
        cmAppointmentsSelect1.SetParameterDateObject(0, startDate)
        cmAppointmentsSelect1.SetParameterDateObject(1, endDate)
        cmAppointmentsSelect1.ErrorMask = cmAppointmentsSelect1.ErrorMask Or CType(1, ErrorMask)
        AppointmentsSelect1 = cmAppointmentsSelect1.FetchData()
        ' A DBNull count is reported as 0.
        If AppointmentsSelect1.IsDBNull(0) Then
            m_RecordCount = 0
        Else
            m_RecordCount = AppointmentsSelect1.GetInt32(0)
        End If
        AppointmentsSelect1.Close()
        Return m_RecordCount

    End Function

    Public Overloads Overridable Function Fill(ByVal dataSet As System.Data.DataSet) As Integer Implements System.Data.IDataAdapter.Fill
        ' A typed set is filled in place. Any other DataSet is filled through a new typed set and
        ' merged.
        Me.dpAppointmentsSet = TryCast(dataSet, AppointmentsDataSet)

        ' Resolves to the typed overload, which needs dates stored by an earlier dated call.
        If Not Me.dpAppointmentsSet Is Nothing Then
            Return Fill(Me.dpAppointmentsSet)
        Else
            Me.dpAppointmentsSet = New AppointmentsDataSet()
            Fill(Me.dpAppointmentsSet)
            ' Merge copies the loaded rows into the caller's set; the return value is 0 either
            ' way.
            dataSet.Merge(Me.dpAppointmentsSet)
            Return 0
        End If
    End Function

    ''' <summary>
    ''' Routes the interface's untyped Fill to the public overload above.
    ''' </summary>
    Private Function IdpAppointmentsDataAdapter_Fill(ByVal dataSet As DataSet) As Integer Implements IdpAppointmentsDataAdapter.Fill
        Return Fill(dataSet)
    End Function

    ''' <summary>
    ''' Splits the same way as the untyped Fill: a typed set loads in place, and any other set loads
    ''' through a new typed set and Merge.
    ''' </summary>
    Public Overridable Overloads Function FillPage(ByVal dataSet As System.Data.DataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IdpAppointmentsDataAdapter.FillPage
        Me.dpAppointmentsSet = TryCast(dataSet, AppointmentsDataSet)

        If Not Me.dpAppointmentsSet Is Nothing Then
            Return Me.FillPage(Me.dpAppointmentsSet, startRow, maxRows)
        Else
            Me.dpAppointmentsSet = New AppointmentsDataSet()
            Me.FillPage(Me.dpAppointmentsSet, startRow, maxRows)
            dataSet.Merge(Me.dpAppointmentsSet)
            Return 0
        End If
    End Function

    
    '------------------------------------------------------------------- 
    
    Public Overloads Overridable Function Fill(ByVal dataSet As AppointmentsDataSet) As Integer Implements IdpAppointmentsDataAdapter.Fill
		' The dates are recovered from the stored parameters as text and parsed again by
		' DateTime.Parse. When no parameter array exists yet, an ArgumentException is thrown
		' instead.
		If Not fillDataParameters Is nothing Then
        	Fill(dataSet, DateTime.Parse(fillDataParameters(0).Value.ToString()), DateTime.Parse(fillDataParameters(1).Value.ToString()))
		Else
			Throw new ArgumentException()
		End If            	 
		Return (0)
    End Function
    
    ''' <summary>
    ''' Paged form of the same reuse; startRow and maxRows pass through unchanged.
    ''' </summary>
    Public Overloads Overridable Function FillPage(ByVal dataSet As AppointmentsDataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IdpAppointmentsDataAdapter.FillPage
		If Not fillDataParameters Is nothing Then
        	FillPage(dataSet, DateTime.Parse(fillDataParameters(0).Value.ToString()), DateTime.Parse(fillDataParameters(1).Value.ToString()), startRow, maxRows)
		Else
			Throw new ArgumentException()
		End If            	 
		Return (0)
    End Function
    
    
    '------------------------------------------------------------------- 
    Public Sub executePrivate(ByVal startRow As Integer, ByVal maxRows As Integer) 
        ' Needs connDefault, dpAppointmentsSet, the two reset dates and orderString already set
        ' up, as the dated fills arrange. m_Row counts the rows loaded so far.
        Dim m_Row As Integer
        'selecting a bigger set


        m_WhereString = " WHERE " & filterString & "  (( T1.[AppointmentDate] >= ? and T1.[AppointmentDate] <= ?) or T1.[TypeID] = 1)"
        ' The position of each column in this select list is the ordinal read below, 0 to 33, so
        ' adding or moving a column means renumbering the getters. The date bounds are inclusive,
        ' and rows with TypeID 1 are included whatever their date.
        scmdbuf = "SELECT T1.[AppointmentGUID], T1.[ClientGUID], T1.[AppointmentCreated], T1.[AppointmentCreatedBy], T1.[ReminderSent], T1.[ClientHasArrived], T1.[AppointmentNotes], T1.[AppointmentConfirmationLetter], T1.[AppointmentStartTime], T1.[AppointmentDate], T1.[AppointmentEndTime], T1.[PractitionerID] AS PractitionerID, T3.[UserFirstname] AS PractitionerFirstName, T3.[UserLastName] AS PractitionerLastName, T1.[RecurrenceInfo], T1.[ReminderInfo], T1.[AppointmentConfirmationLetterDate], T1.[AppointmentConfirmationLetterSent], T1.[AllDay], T1.[StatusID], T1.[LabelID], T1.[TypeID], T1.[AppointmentCancelled], T1.[AppointmentItemGUID] AS AppointmentItemGUID, T2.[ItemDescription], T1.[AppointmentTypeID], T1.[CancellationReasonGUID], T1.[OutlookEntryID], T1.[AppointmentReferralGUID], T1.[AppointmentGLGUID], T1.[AppointmentInvoiced], T1.[AppointmentLastUpdated], T4.[LastName], T4.[FirstName] FROM ((([Appointments] T1 LEFT JOIN [Items] T2 ON T2.[ItemGUID] = T1.[AppointmentItemGUID]) INNER JOIN [Users] T3 ON T3.[UserID] = T1.[PractitionerID]) INNER JOIN [Client] T4 ON T4.[ClientGUID] = T1.[ClientGUID])" & m_WhereString & " " & orderString & "  "
        cmAppointmentsSelect2 = connDefault.GetNewCommand(scmdbuf, False)
        ' Parameters are added only when the command has none. The two ? placeholders bind by
        ' position: StartDate, then EndDate.
        If cmAppointmentsSelect2.IDbCommand.Parameters.Count = 0 Then
            'Create Parameters
            'with the values passed to the fill procedure', not the current values of those params
            cmAppointmentsSelect2.IDbCommand.Parameters.Add(New SqlCeParameter("StartDate", System.Data.SqlDbType.DateTime))
            cmAppointmentsSelect2.IDbCommand.Parameters.Add(New SqlCeParameter("EndDate", System.Data.SqlDbType.DateTime))
        End If
        cmAppointmentsSelect2.SetParameterDateObject(0, AV8StartDa)
        cmAppointmentsSelect2.SetParameterDateObject(1, AV9EndDate)
        cmAppointmentsSelect2.ErrorMask = cmAppointmentsSelect2.ErrorMask Or CType(1, ErrorMask)
        AppointmentsSelect2 = cmAppointmentsSelect2.FetchData()
        ' The reader is treated as already on its first row after FetchData, with HasMoreRows
        ' reporting it, so each pass moves past one row. A startRow of zero or less skips nothing.
        While (cmAppointmentsSelect2.HasMoreRows() AndAlso (startRow > 0))
            startRow = startRow - 1
            cmAppointmentsSelect2.HasMoreRows = AppointmentsSelect2.Read()
        End While            

        m_row = 0

        ' A maxRows of 0 loads nothing. A negative maxRows sets no limit, because m_row starts at
        ' 0 and only grows.
        While cmAppointmentsSelect2.HasMoreRows() AndAlso (m_row <> maxRows)
            ' Each Db getter returns the column value and sets the paired IsNull flag through its
            ' by-reference argument.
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

            ' Client names lose trailing spaces before use; for example, "Lee   " becomes "Lee".
            m_LastName = dsDefault.Db.GetString(AppointmentsSelect2, 32, m__LastNameIsNull).TrimEnd(CType(" ", Char))

            m_FirstName = dsDefault.Db.GetString(AppointmentsSelect2, 33, m__FirstNameIsNull).TrimEnd(CType(" ", Char))

            ' Built only when both parts are present, and empty otherwise.
            m_ClientFirstLastName = ""
            m_PractitionerFullName = ""
            ' Example: FirstName "Ann" and LastName "Lee" give "Ann Lee".
            If Not m__FirstNameIsNull AndAlso Not m__LastNameIsNull Then

                m_ClientFirstLastName = m_FirstName & " " & m_LastName
            End if

            If Not m__PractitionerFirstNameIsNull AndAlso Not m__PractitionerLastNameIsNull Then
                m_PractitionerFullName = m_PractitionerFirstName & " " & m_PractitionerLastName
            End if

            ' The new row stays detached until AddRowAppointments adds it to the table.
            rowAppointments = dpAppointmentsSet.Appointments.NewAppointmentsRow()

            ' IIf evaluates both branches, then stores DBNull for a null column or the value read
            ' otherwise. The same pattern repeats for each column below.
            rowAppointments("AppointmentGUID") = IIf(m__AppointmentGUIDIsNull, System.Convert.DBNull, m_AppointmentGUID)

            rowAppointments("ClientGUID") = IIf(m__ClientGUIDIsNull, System.Convert.DBNull, m_ClientGUID)

            ' The two computed names go in through typed properties, as empty text rather than
            ' DBNull when a part is missing.
            rowAppointments.ClientFirstLastName = m_ClientFirstLastName

            rowAppointments("AppointmentCreated") = IIf(m__AppointmentCreatedIsNull, System.Convert.DBNull, m_AppointmentCreated)

            rowAppointments("AppointmentCreatedBy") = IIf(m__AppointmentCreatedByIsNull, System.Convert.DBNull, m_AppointmentCreatedBy)

            rowAppointments("ReminderSent") = IIf(m__ReminderSentIsNull, System.Convert.DBNull, m_ReminderSent)

            rowAppointments("ClientHasArrived") = IIf(m__ClientHasArrivedIsNull, System.Convert.DBNull, m_ClientHasArrived)

            rowAppointments("AppointmentNotes") = IIf(m__AppointmentNotesIsNull, System.Convert.DBNull, m_AppointmentNotes)

            rowAppointments("AppointmentConfirmationLetter") = IIf(m__AppointmentConfirmationLetterIsNull, System.Convert.DBNull, m_AppointmentConfirmationLetter)

            rowAppointments("AppointmentStartTime") = IIf(m__AppointmentStartTimeIsNull, System.Convert.DBNull, m_AppointmentStartTime)

            rowAppointments("AppointmentDate") = IIf(m__AppointmentDateIsNull, System.Convert.DBNull, m_AppointmentDate)

            rowAppointments("AppointmentEndTime") = IIf(m__AppointmentEndTimeIsNull, System.Convert.DBNull, m_AppointmentEndTime)

            rowAppointments("PractitionerID") = IIf(m__PractitionerIDIsNull, System.Convert.DBNull, m_PractitionerID)
            rowAppointments("PractitionerFirstName") = IIf(m__PractitionerFirstNameIsNull, System.Convert.DBNull, m_PractitionerFirstName)
            rowAppointments("PractitionerLastName") = IIf(m__PractitionerLastNameIsNull, System.Convert.DBNull, m_PractitionerLastName)
            rowAppointments.PractitionerFullName = m_PractitionerFullName

            rowAppointments("RecurrenceInfo") = IIf(m__RecurrenceInfoIsNull, System.Convert.DBNull, m_RecurrenceInfo)

            rowAppointments("ReminderInfo") = IIf(m__ReminderInfoIsNull, System.Convert.DBNull, m_ReminderInfo)

            rowAppointments("AppointmentConfirmationLetterDate") = IIf(m__AppointmentConfirmationLetterDateIsNull, System.Convert.DBNull, m_AppointmentConfirmationLetterDate)

            rowAppointments("AppointmentConfirmationLetterSent") = IIf(m__AppointmentConfirmationLetterSentIsNull, System.Convert.DBNull, m_AppointmentConfirmationLetterSent)

            rowAppointments("AllDay") = IIf(m__AllDayIsNull, System.Convert.DBNull, m_AllDay)

            rowAppointments("StatusID") = IIf(m__StatusIDIsNull, System.Convert.DBNull, m_StatusID)

            rowAppointments("LabelID") = IIf(m__LabelIDIsNull, System.Convert.DBNull, m_LabelID)

            rowAppointments("TypeID") = IIf(m__TypeIDIsNull, System.Convert.DBNull, m_TypeID)

            rowAppointments("AppointmentCancelled") = IIf(m__AppointmentCancelledIsNull, System.Convert.DBNull, m_AppointmentCancelled)

            rowAppointments("AppointmentItemGUID") = IIf(m__AppointmentItemGUIDIsNull, System.Convert.DBNull, m_AppointmentItemGUID)

            rowAppointments("ItemDescription") = IIf(m__ItemDescriptionIsNull, System.Convert.DBNull, m_ItemDescription)

            rowAppointments("AppointmentTypeID") = IIf(m__AppointmentTypeIDIsNull, System.Convert.DBNull, m_AppointmentTypeID)

            rowAppointments("CancellationReasonGUID") = IIf(m__CancellationReasonGUIDIsNull, System.Convert.DBNull, m_CancellationReasonGUID)

            rowAppointments("OutlookEntryID") = IIf(m__OutlookEntryIDIsNull, System.Convert.DBNull, m_OutlookEntryID)

            rowAppointments("AppointmentReferralGUID") = IIf(m__AppointmentReferralGUIDIsNull, System.Convert.DBNull, m_AppointmentReferralGUID)

            rowAppointments("AppointmentGLGUID") = IIf(m__AppointmentGLGUIDIsNull, System.Convert.DBNull, m_AppointmentGLGUID)

            rowAppointments("AppointmentInvoiced") = IIf(m__AppointmentInvoicedIsNull, System.Convert.DBNull, m_AppointmentInvoiced)

            rowAppointments("AppointmentLastUpdated") = IIf(m__AppointmentLastUpdatedIsNull, System.Convert.DBNull, m_AppointmentLastUpdated)

            AddRowAppointments()

            m_row = m_row + 1
            ' Moves the reader on after storing the row. A false result ends this loop.
            cmAppointmentsSelect2.HasMoreRows = AppointmentsSelect2.Read()
        End While 
        AppointmentsSelect2.Close()

        ' Disposes the data store as soon as reading finishes.
        Cleanup()
    End Sub

    '-------------------------------------------------------------------
    protected Sub Cleanup()
        dsDefault.Dispose()
    End Sub

    Private Sub AddRowAppointments()
        dpAppointmentsSet.Appointments.AddAppointmentsRow(rowAppointments)
        ' AcceptChanges marks the loaded row Unchanged, so the set does not treat rows read from
        ' the database as pending inserts.
        rowAppointments.AcceptChanges()
    End Sub
    '-------------------------------------------------------------------
    public Property Filter() As String Implements IdpAppointmentsDataAdapter.Filter
        Get
            Filter = filterCondition
        End Get
        Set(ByVal Value As String)
            ' The raw text is kept for the getter. The SQL uses the QueryHelper result, which
            ' executePrivate and GetRecordCount insert into the WHERE clause as text, not as a
            ' parameter.
            filterCondition = Value
            filterString = QueryHelper.AddFilterString(filterCondition)
        End Set
    End Property
    Private Sub Init_order_Appointments()
        ' A fresh empty list, which drops any previous order entries.
        Order = New ArrayList
    End Sub
    ''' <summary>
    ''' Column expressions indexed by Attribute ordinal. PractitionerFirstName and
    ''' PractitionerLastName map to the Users columns (T3), and ItemDescription maps to Items (T2).
    ''' </summary>
    Private Shared attributeNames() As String = {"T1.[AppointmentGUID]","T1.[ClientGUID]","T1.[AppointmentCreated]","T1.[AppointmentCreatedBy]","T1.[ReminderSent]","T1.[ClientHasArrived]","T1.[AppointmentNotes]","T1.[AppointmentConfirmationLetter]","T1.[AppointmentStartTime]","T1.[AppointmentDate]","T1.[AppointmentEndTime]","T1.[PractitionerID]","T3.[UserFirstname]","T3.[UserLastName]","T1.[RecurrenceInfo]","T1.[ReminderInfo]","T1.[AppointmentConfirmationLetterDate]","T1.[AppointmentConfirmationLetterSent]","T1.[AllDay]","T1.[StatusID]","T1.[LabelID]","T1.[TypeID]","T1.[AppointmentCancelled]","T1.[AppointmentItemGUID]","T2.[ItemDescription]","T1.[AppointmentTypeID]","T1.[CancellationReasonGUID]","T1.[OutlookEntryID]","T1.[AppointmentReferralGUID]","T1.[AppointmentGLGUID]","T1.[AppointmentInvoiced]","T1.[AppointmentLastUpdated]"}
    ''' <summary>
    ''' Gives the SQL column text for an Attribute; for example, Attribute.AppointmentDate, ordinal
    ''' 9, returns "T1.[AppointmentDate]".
    ''' </summary>
    Public Shared Function GetAttributeName(ByVal attribute As Attribute) As String
        Return (attributeNames(attribute))
    End Function

    Private Sub Initialize()

        resourceManager = Deklarit.Utils.ResourceManager.Instance

        resourceManagerTables = New System.Resources.ResourceManager("Tables", Assembly.GetExecutingAssembly())

        ' Every per-row field and flag goes back to its default, so no value from an earlier fill
        ' carries into the next one.
        AV8StartDa = DateTime.MinValue

        AV9EndDate = DateTime.MinValue

        scmdbuf = ""

        m_WhereString = ""

        m_RecordCount = 0

        m__AppointmentGUIDIsNull = false

        m_AppointmentGUID = Guid.Empty

        m__ClientGUIDIsNull = false

        m_ClientGUID = Guid.Empty

        m__AppointmentCreatedIsNull = false

        m_AppointmentCreated = DateTime.MinValue

        m__AppointmentCreatedByIsNull = false

        m_AppointmentCreatedBy = 0

        m__ReminderSentIsNull = false

        m_ReminderSent = false

        m__ClientHasArrivedIsNull = false

        m_ClientHasArrived = false

        m__AppointmentNotesIsNull = false

        m_AppointmentNotes = ""

        m__AppointmentConfirmationLetterIsNull = false

        m_AppointmentConfirmationLetter = false

        m__AppointmentStartTimeIsNull = false

        m_AppointmentStartTime = DateTime.MinValue

        m__AppointmentDateIsNull = false

        m_AppointmentDate = DateTime.MinValue

        m__AppointmentEndTimeIsNull = false

        m_AppointmentEndTime = DateTime.MinValue

        m__PractitionerIDIsNull = false

        m_PractitionerID = 0

        m__PractitionerFirstNameIsNull = false

        m_PractitionerFirstName = ""

        m__PractitionerLastNameIsNull = false

        m_PractitionerLastName = ""

        m__RecurrenceInfoIsNull = false

        m_RecurrenceInfo = ""

        m__ReminderInfoIsNull = false

        m_ReminderInfo = ""

        m__AppointmentConfirmationLetterDateIsNull = false

        m_AppointmentConfirmationLetterDate = DateTime.MinValue

        m__AppointmentConfirmationLetterSentIsNull = false

        m_AppointmentConfirmationLetterSent = false

        m__AllDayIsNull = false

        m_AllDay = false

        m__StatusIDIsNull = false

        m_StatusID = 0

        m__LabelIDIsNull = false

        m_LabelID = 0

        m__TypeIDIsNull = false

        m_TypeID = 0

        m__AppointmentCancelledIsNull = false

        m_AppointmentCancelled = false

        m__AppointmentItemGUIDIsNull = false

        m_AppointmentItemGUID = Guid.Empty

        m__ItemDescriptionIsNull = false

        m_ItemDescription = ""

        m__AppointmentTypeIDIsNull = false

        m_AppointmentTypeID = 0

        m__CancellationReasonGUIDIsNull = false

        m_CancellationReasonGUID = Guid.Empty

        m__OutlookEntryIDIsNull = false

        m_OutlookEntryID = ""

        m__AppointmentReferralGUIDIsNull = false

        m_AppointmentReferralGUID = Guid.Empty

        m__AppointmentGLGUIDIsNull = false

        m_AppointmentGLGUID = Guid.Empty

        m__AppointmentInvoicedIsNull = false

        m_AppointmentInvoiced = false

        m__AppointmentLastUpdatedIsNull = false

        m_AppointmentLastUpdated = DateTime.MinValue

        m__LastNameIsNull = false

        m_LastName = ""

        m__FirstNameIsNull = false

        m_FirstName = ""

        m_ClientFirstLastName = ""

        m_PractitionerFullName = ""

        ' A transaction set directly takes precedence. Otherwise the one stored in the thread's
        ' named data slot is used, and that may be Nothing.
        If (Me.Transaction Is Nothing) Then
         Me.Transaction  = CType(System.Threading.Thread.GetData(System.Threading.Thread.GetNamedDataSlot(DeklaritTransaction.TransactionSlotName)), IDbTransaction)
        End If

    End Sub
End Class
End Namespace
