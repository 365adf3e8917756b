' Reads rows of the Contacts table whose ContactTypeID is 3, optionally narrowed to one
' ContactDate and one ReminderAppointmentDate, into the Contacts table of a typed ContactsDataSet,
' and counts such rows. The Fill, FillPage and GetRecordCount overloads that take dates store them
' in a cached two-element parameter array. They then build SQL text with the dates inlined as
' literals and run it through a Deklarit DataStore connection. The overloads without dates read
' the dates back from that array, so they work only after a dated call has stored them. Each row
' is copied column by column into a new typed row that is accepted at once, and Update always
' throws, so the adapter only reads. The dated calls dispose the DataStore in a Finally block when
' they end.
Imports vellaLix.MPBF
Imports vellaLix.MPBF.SQLCE
Imports Deklarit.EnterpriseLibrary.Data
Imports Deklarit.Data
Imports Deklarit.Utils
Imports System.Data
Imports System.Resources
Namespace MPBF.SQLCE


Public Class dpSMSResultsDataAdapter
    Implements IDataAdapter, IdpSMSResultsDataAdapter

    Private dpSMSResultsSet As ContactsDataSet
    Private daCurrentTransaction As IDbTransaction
    Private filterCondition As String
    Private filterString As String
    Private filterStringCond As String
    Private orderString As String
    Private reverseOrderString As String
    Private orderArray As ArrayList
    ''' <summary>
    ''' Names one sort column and its direction. Both constructors look up the bracketed column name
    ''' in attributeNames by the enum value, e.g. Attribute.SMSResult (9) gives "[SMSResult]". The
    ''' one-argument form sorts ascending.
    ''' </summary>
    Public Class OrderAttribute
        Public OrderAttributeName As dpSMSResultsDataAdapter.Attribute
        Public OrderAttributeAscending As Boolean
        Public OrderAttributeString As String

        Public Sub New(ByVal orderAttributeName As dpSMSResultsDataAdapter.Attribute, ByVal orderAttributeAscending As Boolean)

            Me.OrderAttributeName = orderAttributeName
            Me.OrderAttributeAscending = orderAttributeAscending
            Me.OrderAttributeString = attributeNames(Me.OrderAttributeName)

        End Sub

        Public Sub New(ByVal orderAttributeName As dpSMSResultsDataAdapter.Attribute)
            Me.OrderAttributeName = orderAttributeName
            Me.OrderAttributeAscending = True
            Me.OrderAttributeString = attributeNames(Me.OrderAttributeName)
        End Sub
    End Class ' OrderAttribute class.

    ''' <summary>
    ''' Each value is the index of its bracketed column name in attributeNames, so the two must stay
    ''' in the same order. Adding a column means adding it to both at the same position.
    ''' </summary>
    Public Enum Attribute
        ContactGUID
        ClientGUID
        ContactTypeID
        ContactDate
        ContactTime
        MessageDetail
        LetterID
        SMSMsgID
        SMSSessionID
        SMSResult
        ReminderAppointmentDate
    End Enum
    ''' <summary>
    ''' Created on first use by GetFillParameters: index 0 holds the ContactDate and index 1 the
    ''' ReminderAppointmentDate. The parameters are never attached to a command. Their values only
    ''' decide whether a date filter is added, and they supply the dates for the overloads without
    ''' date arguments.
    ''' </summary>
    Private fillDataParameters As System.Data.SqlServerCe.SqlCeParameter()
    Private rowContacts As ContactsDataSet.ContactsRow
    Private m_RecordCount As Integer
    Private m_ContactTypeID As Integer
    Private m_LetterID As Integer
    Private m_SMSResult As Integer
    Private scmdbuf As String                    ' SQL Command string
    Private sWhereString As String
    Private dktmp_char1 As String
    Private m_ContactTime As Date
    ''' <summary>
    ''' Filter dates after DateTimeUtil.ResetTime. The dated Fill and FillPage set them, and
    ''' executePrivate reads them to build its WHERE clause.
    ''' </summary>
    Private AV8Contact As Date
    Private AV9Reminde As Date
    Private m_ContactDate As Date
    Private m_ReminderAppointmentDate As Date
    ''' <summary>
    ''' The dsDefault.Db getters in executePrivate set these flags, and each flag decides whether
    ''' its column in the new row gets DBNull or the value read.
    ''' </summary>
    Private m__ContactGUIDIsNull As Boolean
    Private m__ClientGUIDIsNull As Boolean
    Private m__ContactTypeIDIsNull As Boolean
    Private m__ContactDateIsNull As Boolean
    Private m__ContactTimeIsNull As Boolean
    Private m__MessageDetailIsNull As Boolean
    Private m__LetterIDIsNull As Boolean
    Private m__SMSMsgIDIsNull As Boolean
    Private m__SMSSessionIDIsNull As Boolean
    Private m__SMSResultIsNull As Boolean
    Private m__ReminderAppointmentDateIsNull As Boolean
    Private m_MessageDetail As String
    Private m_SMSMsgID As String
    Private m_SMSSessionID As String
    Private m_ContactGUID As System.Guid
    Private m_ClientGUID As System.Guid
    Private dsDefault As DataStore
    Private resourceManager As System.Resources.ResourceManager
    Private resourceManagerTables As System.Resources.ResourceManager
    Private connDefault As ReadWriteConnection
    Private cmContactsSelect1 As ReadWriteCommand
    Private ContactsSelect1 As IDataReader
    Private cmContactsSelect2 As ReadWriteCommand
    Private ContactsSelect2 As IDataReader

    ''' <summary>
    ''' Bracketed column names indexed by the Attribute enum, used to build ORDER BY clauses.
    ''' </summary>
    Private Shared attributeNames() As String = New String() { _
"[ContactGUID]" _
        , "[ClientGUID]" _
        , "[ContactTypeID]" _
        , "[ContactDate]" _
        , "[ContactTime]" _
        , "[MessageDetail]" _
        , "[LetterID]" _
        , "[SMSMsgID]" _
        , "[SMSSessionID]" _
        , "[SMSResult]" _
        , "[ReminderAppointmentDate]" _
}
    ''' <summary>
    ''' Opens no connection. It sets up the DataStore and the default sort of ContactTypeID
    ''' ascending, giving orderString " ORDER BY  [ContactTypeID]" and reverseOrderString " ORDER BY
    ''' [ContactTypeID] DESC".
    ''' </summary>
    Public Sub New()

        dsDefault = New DataStore(New SqlCeHandler, Configuration.ConnectionString, DeklaritTransaction.TransactionSlotName)
        Me.Init_order_Contacts()
        orderString = GetOrderString(Order, True)
        reverseOrderString = GetOrderString(Order, False)
    End Sub

    ''' <summary>
    ''' When left Nothing, Initialize fills it from the thread's named data slot, so Fill and
    ''' FillPage pick up a transaction stored there by other code on the same thread.
    ''' </summary>
    Public Property Transaction() As System.Data.IDbTransaction Implements IdpSMSResultsDataAdapter.Transaction
        Get
            Return daCurrentTransaction
        End Get
        Set(ByVal Value As System.Data.IDbTransaction)
            daCurrentTransaction = Value
        End Set
    End Property


    ''' <summary>
    ''' Replacing or editing the list takes effect on the next Fill or FillPage, which rebuild
    ''' orderString from it. The list must hold only OrderAttribute items, since GetOrderString
    ''' casts each one.
    ''' </summary>
    Public Property Order() As ArrayList
        Get
            Return Me.orderArray
        End Get
        Set(ByVal Value As ArrayList)
            Me.orderArray = Value
        End Set
    End Property

    ''' <summary>
    ''' Builds an ORDER BY clause from the list; with AscendingOrder False every direction is
    ''' flipped. Example: ContactDate ascending then SMSResult descending gives " ORDER BY
    ''' [ContactDate],  [SMSResult] DESC" for True and " ORDER BY  [ContactDate] DESC,  [SMSResult]"
    ''' for False. An empty list gives an empty string.
    ''' </summary>
    Public Shared Function GetOrderString(ByVal ListOrder As ArrayList, _
                                          ByVal AscendingOrder As Boolean) As String
        Dim varOrderAttr As OrderAttribute
        Dim sLastOrder As String = ""
        Dim sCurrentOrder As String = ""
        If ListOrder.Count > 0 Then
            sCurrentOrder = " ORDER BY "
        End If
        For Each varOrderAttr In ListOrder
            If varOrderAttr.OrderAttributeAscending = AscendingOrder Then
                sLastOrder = sLastOrder & sCurrentOrder & " " & varOrderAttr.OrderAttributeString
            Else
                sLastOrder = sLastOrder & sCurrentOrder & " " & varOrderAttr.OrderAttributeString & " DESC"
            End If
            ' After the first column the prefix becomes a comma, so ORDER BY appears only once.
            sCurrentOrder = ", "
        Next
        GetOrderString = sLastOrder
    End Function

    ''' <summary>
    ''' The value is fixed, and the setter ignores what it is given.
    ''' </summary>
    Public Property MissingMappingAction() As System.Data.MissingMappingAction Implements IdpSMSResultsDataAdapter.MissingMappingAction
        Get
            Return system.Data.MissingMappingAction.Passthrough
        End Get
        Set(ByVal Value As System.Data.MissingMappingAction)
            'Do nothing
        End Set
    End Property

    Public Property MissingSchemaAction() As System.Data.MissingSchemaAction Implements IdpSMSResultsDataAdapter.MissingSchemaAction
        Get
            Return system.Data.MissingSchemaAction.Ignore
        End Get
        Set(ByVal Value As System.Data.MissingSchemaAction)
            'Do nothing
        End Set
    End Property

    ''' <summary>
    ''' A new empty collection is returned on every read, so mappings added to it are not kept.
    ''' </summary>
    Public ReadOnly Property TableMappings() As System.Data.ITableMappingCollection Implements IdpSMSResultsDataAdapter.TableMappings
        Get
            Return New System.Data.Common.DataTableMappingCollection()
        End Get
    End Property

    ''' <summary>
    ''' Returns the tables already in the DataSet without reading any schema from the database, and
    ''' schemaType is not used. A DataSet with no tables gives an empty array.
    ''' </summary>
    Public Overridable Overloads Function FillSchema(ByVal dataSet As DataSet, ByVal schemaType As System.Data.SchemaType) As DataTable() Implements IdpSMSResultsDataAdapter.FillSchema
        Dim tables(dataSet.Tables.Count - 1) As DataTable
        dataSet.Tables.CopyTo(tables, 0)
        Return tables
    End Function

    Public Overridable Overloads Function Update(ByVal dataSet As DataSet) As Integer Implements IdpSMSResultsDataAdapter.Update
        ' The adapter never writes back, so every call to Update fails.
        Throw New InvalidOperationException()
    End Function

    ''' <summary>
    ''' The array is created once and then reused, so values stored by SetFillParameters persist
    ''' between calls on the same instance.
    ''' </summary>
    Public Overridable Overloads Function GetFillParameters() As System.Data.IDataParameter() Implements IdpSMSResultsDataAdapter.GetFillParameters
        If fillDataParameters Is Nothing Then
            Dim dpcontactDate As New System.Data.SqlServerCe.SqlCeParameter("ContactDate", System.Data.SqlDbType.DateTime)
            Dim dpreminderAppointmentDate As New System.Data.SqlServerCe.SqlCeParameter("ReminderAppointmentDate", System.Data.SqlDbType.DateTime)
            'assign fill data parameters to array
            fillDataParameters = New System.Data.SqlServerCe.SqlCeParameter() {dpcontactDate, dpreminderAppointmentDate}
        End If
        Return fillDataParameters
    End Function
    ''' <summary>
    ''' Makes sure the array exists before writing, because the dated calls can run before anyone
    ''' has called GetFillParameters.
    ''' </summary>
    Private Overloads Sub SetFillParameters(ByVal contactDate As System.DateTime, ByVal reminderAppointmentDate As System.DateTime)
        If fillDataParameters Is Nothing Then
            GetFillParameters()
        End If
        'set values of fill parameters
        fillDataParameters(0).Value = contactDate
        fillDataParameters(1).Value = reminderAppointmentDate
    End Sub
    ''' <summary>
    ''' Always returns 0, not the number of rows added; the rows themselves go into
    ''' dataSet.Contacts.
    ''' </summary>
    Public Overridable Overloads Function Fill(ByVal dataSet As ContactsDataSet, ByVal contactDate As System.DateTime, ByVal reminderAppointmentDate As System.DateTime) As Integer Implements IdpSMSResultsDataAdapter.Fill
        'set initial values
        Initialize()
        Try
            ' Initialize must run first so the transaction taken from the thread slot is in place
            ' before the connection is requested with it.
            connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
            dpSMSResultsSet = dataSet
            ' Storing the dates here gates the date filters in executePrivate and lets the
            ' dateless overloads reuse them later.
            SetFillParameters(contactDate, reminderAppointmentDate)
            ' Read data into non-filtered global attributes.
            AV8Contact = DateTimeUtil.ResetTime(contactDate)
            AV9Reminde = DateTimeUtil.ResetTime(reminderAppointmentDate)
            ' The sort is rebuilt on every call, so changes made to Order after construction are
            ' used.
            orderString = GetOrderString(Order, True)
            reverseOrderString = GetOrderString(Order, False)
            ' Start row 0 with maxRows -1 means no rows are skipped, and the row count never equals
            ' -1, so every matching row is read.
            'Execute fill
            executePrivate(0, -1)
        Finally
            ' Disposes the DataStore even when the query throws.
            Cleanup()
        End Try
        'return records read
        Return 0
    End Function
    ''' <summary>
    ''' Works like the dated Fill but passes the caller's paging window on, and likewise returns 0.
    ''' </summary>
    Public Overridable Overloads Function FillPage(ByVal dataSet As ContactsDataSet, ByVal contactDate As System.DateTime, ByVal reminderAppointmentDate As System.DateTime, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IdpSMSResultsDataAdapter.FillPage
        'set initial values
        Initialize()
        Try
            connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
            dpSMSResultsSet = dataSet
            SetFillParameters(contactDate, reminderAppointmentDate)
            ' Read data into non-filtered global attributes.
            AV8Contact = DateTimeUtil.ResetTime(contactDate)
            AV9Reminde = DateTimeUtil.ResetTime(reminderAppointmentDate)
            orderString = GetOrderString(Order, True)
            reverseOrderString = GetOrderString(Order, False)
            ' Example: startRow 20 with maxRows 10 adds rows 21 to 30 of the ordered result.
            'Execute fill
            executePrivate(startRow, maxRows)
        Finally
            Cleanup()
        End Try
        'return records read
        Return 0
    End Function
    ''' <summary>
    ''' Stores the dates and counts the matching rows. Unlike Fill it does not call Initialize, so
    ''' it uses only a Transaction that was already set.
    ''' </summary>
    Public Overridable Overloads Function GetRecordCount(ByVal contactDate As System.DateTime, ByVal reminderAppointmentDate As System.DateTime) As Integer Implements IdpSMSResultsDataAdapter.GetRecordCount
        Try
            SetFillParameters(contactDate, reminderAppointmentDate)
            Return GetInternalRecordCount(contactDate, reminderAppointmentDate)
        Finally
            Cleanup()
        End Try
    End Function
    ''' <summary>
    ''' Builds the same filter as executePrivate, but as COUNT(*) and with the dates as passed
    ''' rather than their ResetTime values. A date filter is added only when that date is not
    ''' Date.MinValue, so MinValue means any date. Passing MinValue for both dates counts every
    ''' type-3 contact.
    ''' </summary>
    Private Overloads Function GetInternalRecordCount(ByVal contactDate As System.DateTime, ByVal reminderAppointmentDate As System.DateTime) As Integer
        'Create connection to database
        connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
        scmdbuf = "SELECT COUNT(*) FROM [Contacts]"
        scmdbuf = scmdbuf & " WHERE ([ContactTypeID] = 3)"
        sWhereString = ""
        If Not (fillDataParameters(0).Value Is Nothing) AndAlso Not contactDate = Date.MinValue Then
            ' Dates later than 1753-01-01 are inlined as quoted text from DateTimeUtil.DToC.
            ' Earlier ones, including 1753-01-01 itself, become a CONVERT of 1753-01-01, the
            ' lowest value the SQL datetime type can hold. Example: a date of 1700-06-01 filters
            ' on 1753-01-01.
            sWhereString = sWhereString & " and ([ContactDate] = " & IIf(contactDate > DateTimeUtil.YMDToD(1753, 1, 1), "'" & DateTimeUtil.DToC(contactDate, 0) & "'", "convert( DATETIME, '17530101', 112 )") & ")"
        End If
        If Not (fillDataParameters(1).Value Is Nothing) AndAlso Not reminderAppointmentDate = Date.MinValue Then
            sWhereString = sWhereString & " and ([ReminderAppointmentDate] = " & IIf(reminderAppointmentDate > DateTimeUtil.YMDToD(1753, 1, 1), "'" & DateTimeUtil.DToC(reminderAppointmentDate, 0) & "'", "convert( DATETIME, '17530101', 112 )") & ")"
        End If
        scmdbuf &= sWhereString

        'Create command object
        cmContactsSelect1 = connDefault.GetNewCommand(scmdbuf, False)
        cmContactsSelect1.ErrorMask = cmContactsSelect1.ErrorMask Or ErrorMask.NotFound
        ContactsSelect1 = cmContactsSelect1.FetchData()
        ' A NULL count reads as 0.
        If ContactsSelect1.IsDBNull(0) Then
            m_RecordCount = 0
        Else                                                                        'Get value - for IsNull use default
            m_RecordCount = ContactsSelect1.GetInt32(0)
        End If
        ContactsSelect1.Close()
        'Return records read
        Return m_RecordCount
    End Function
    ''' <summary>
    ''' IDataAdapter entry point. A ContactsDataSet is filled directly through the dateless typed
    ''' overload. Any other DataSet gets a new ContactsDataSet filled and merged into it. Either way
    ''' the stored dates are used and 0 is returned.
    ''' </summary>
    Public Overridable Overloads Function Fill(ByVal dataSet As DataSet) As Integer Implements System.Data.IDataAdapter.Fill, IdpSMSResultsDataAdapter.Fill
        dpSMSResultsSet = TryCast(dataSet, ContactsDataSet)
        If Not dpSMSResultsSet Is Nothing Then
            ' dpSMSResultsSet is typed ContactsDataSet, so overload resolution picks
            ' Fill(ContactsDataSet) here instead of calling this method again.
            Return Fill(dpSMSResultsSet)
        End If
        ' Create an instance of a typed DataSet
        dpSMSResultsSet = New ContactsDataSet()
        ' Fill the instance of the typed DataSet with data
        Fill(dpSMSResultsSet)
        'Merge the contents with the contents of the original DataSet
        dataSet.Merge(dpSMSResultsSet)
        Return 0
    End Function
    ''' <summary>
    ''' Routes calls the same way as Fill(DataSet), with the paging window passed on.
    ''' </summary>
    Public Overridable Overloads Function FillPage(ByVal dataSet As DataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IdpSMSResultsDataAdapter.FillPage
        dpSMSResultsSet = TryCast(dataSet, ContactsDataSet)
        If Not dpSMSResultsSet Is Nothing Then
            Return FillPage(dpSMSResultsSet, startRow, maxRows)
        End If
        ' Create an instance of a typed DataSet
        dpSMSResultsSet = New ContactsDataSet()
        ' FillPage the instance of the typed DataSet with data
        FillPage(dpSMSResultsSet, startRow, maxRows)
        'Merge the contents with the contents of the original DataSet
        dataSet.Merge(dpSMSResultsSet)
        Return 0
    End Function
    ''' <summary>
    ''' Reads back the dates stored by an earlier dated call by parsing the text of each parameter
    ''' value. Throws ArgumentException when no parameter array exists yet.
    ''' </summary>
    Public Overridable Overloads Function Fill(ByVal dataSet As ContactsDataSet) As Integer Implements IdpSMSResultsDataAdapter.Fill
        If Not (fillDataParameters Is Nothing) Then
            Fill(dataSet, DirectCast(System.DateTime.Parse(fillDataParameters(0).Value.ToString), System.DateTime), DirectCast(System.DateTime.Parse(fillDataParameters(1).Value.ToString), System.DateTime))
        Else : Throw New System.ArgumentException
        End If
        Return 0
    End Function
    ''' <summary>
    ''' Paged counterpart of the dateless Fill, with the same need for dates stored beforehand.
    ''' </summary>
    Public Overridable Overloads Function FillPage(ByVal dataSet As ContactsDataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IdpSMSResultsDataAdapter.FillPage
        If Not (fillDataParameters Is Nothing) Then
            FillPage(dataSet, DirectCast(System.DateTime.Parse(fillDataParameters(0).Value.ToString), System.DateTime), DirectCast(System.DateTime.Parse(fillDataParameters(1).Value.ToString), System.DateTime), startRow, maxRows)
        Else : Throw New System.ArgumentException
        End If
        Return 0
    End Function
    ''' <summary>
    ''' Runs the select on connDefault, which the caller must already have obtained. It skips
    ''' startRow rows, then copies up to maxRows rows into dpSMSResultsSet.Contacts. A maxRows of 0
    ''' adds nothing, and so does a startRow beyond the last row.
    ''' </summary>
    Public Sub executePrivate(ByVal startRow As Integer, ByVal maxRows As Integer)
        Dim rowsCount As Integer
        Dim sOrder As String
        'Create command string
        scmdbuf = "SELECT [ContactGUID], [ClientGUID], [ContactTypeID], [ContactDate], [ContactTime], [MessageDetail], [LetterID], [SMSMsgID], [SMSSessionID], [SMSResult], [ReminderAppointmentDate] FROM [Contacts]"
        scmdbuf = scmdbuf & " WHERE ([ContactTypeID] = 3)"
        sWhereString = ""
        ' A date filter is added only when that date is not Date.MinValue. The Value test always
        ' passes once SetFillParameters has stored a date, because a boxed Date is never Nothing.
        If Not (fillDataParameters(0).Value Is Nothing) AndAlso Not AV8Contact = Date.MinValue Then
            sWhereString = sWhereString & " and ([ContactDate] = " & IIf(AV8Contact > DateTimeUtil.YMDToD(1753, 1, 1), "'" & DateTimeUtil.DToC(AV8Contact, 0) & "'", "convert( DATETIME, '17530101', 112 )") & ")"
        End If
        If Not (fillDataParameters(1).Value Is Nothing) AndAlso Not AV9Reminde = Date.MinValue Then
            sWhereString = sWhereString & " and ([ReminderAppointmentDate] = " & IIf(AV9Reminde > DateTimeUtil.YMDToD(1753, 1, 1), "'" & DateTimeUtil.DToC(AV9Reminde, 0) & "'", "convert( DATETIME, '17530101', 112 )") & ")"
        End If
        scmdbuf &= sWhereString

        'Create command object
        sOrder = orderString
        ' Appends ORDER BY only when the sort list produced text; an empty Order leaves the rows
        ' in whatever order the database returns them.
        If sOrder.TrimEnd(" "c) <> "".TrimEnd(" "c) Then
            scmdbuf &= orderString
        End If
        cmContactsSelect2 = connDefault.GetNewCommand(scmdbuf, False)
        cmContactsSelect2.ErrorMask = cmContactsSelect2.ErrorMask Or ErrorMask.NotFound

        ' Execute command, get output and fill results with respective values and append to page
        ContactsSelect2 = cmContactsSelect2.FetchData()
        ' Set HasMoreRows
        While cmContactsSelect2.HasMoreRows AndAlso startRow > 0
            startRow = startRow - 1
            cmContactsSelect2.HasMoreRows = ContactsSelect2.Read()
        End While
        rowsCount = 0
        While cmContactsSelect2.HasMoreRows AndAlso Not rowsCount = maxRows
            'Read the output values
            m_ContactGUID = dsDefault.Db.GetGuidNE(ContactsSelect2, 0, m__ContactGUIDIsNull)
            m_ClientGUID = dsDefault.Db.GetGuidNE(ContactsSelect2, 1, m__ClientGUIDIsNull)
            m_ContactTypeID = dsDefault.Db.GetInt32(ContactsSelect2, 2, m__ContactTypeIDIsNull)
            m_ContactDate = dsDefault.Db.GetDateTime(ContactsSelect2, 3, m__ContactDateIsNull)
            m_ContactTime = dsDefault.Db.GetDateTime(ContactsSelect2, 4, m__ContactTimeIsNull)
            m_MessageDetail = dsDefault.Db.GetString(ContactsSelect2, 5, m__MessageDetailIsNull)
            m_LetterID = dsDefault.Db.GetInt32(ContactsSelect2, 6, m__LetterIDIsNull)
            m_SMSMsgID = dsDefault.Db.GetString(ContactsSelect2, 7, m__SMSMsgIDIsNull)
            m_SMSSessionID = dsDefault.Db.GetString(ContactsSelect2, 8, m__SMSSessionIDIsNull)
            m_SMSResult = dsDefault.Db.GetInt32(ContactsSelect2, 9, m__SMSResultIsNull)
            m_ReminderAppointmentDate = dsDefault.Db.GetDateTime(ContactsSelect2, 10, m__ReminderAppointmentDateIsNull)
            'Create a new row
            rowContacts = dpSMSResultsSet.Contacts.NewContactsRow()
            'Fill row with the values returned
            rowContacts("ContactGUID") = IIf(m__ContactGUIDIsNull, System.Convert.DBNull, m_ContactGUID)
            rowContacts("ClientGUID") = IIf(m__ClientGUIDIsNull, System.Convert.DBNull, m_ClientGUID)
            rowContacts("ContactTypeID") = IIf(m__ContactTypeIDIsNull, System.Convert.DBNull, DirectCast(m_ContactTypeID, System.Int32))
            rowContacts("ContactDate") = IIf(m__ContactDateIsNull, System.Convert.DBNull, DirectCast(m_ContactDate, System.DateTime))
            rowContacts("ContactTime") = IIf(m__ContactTimeIsNull, System.Convert.DBNull, DirectCast(m_ContactTime, System.DateTime))
            rowContacts("MessageDetail") = IIf(m__MessageDetailIsNull, System.Convert.DBNull, m_MessageDetail)
            rowContacts("LetterID") = IIf(m__LetterIDIsNull, System.Convert.DBNull, DirectCast(m_LetterID, System.Int32))
            rowContacts("SMSMsgID") = IIf(m__SMSMsgIDIsNull, System.Convert.DBNull, m_SMSMsgID)
            rowContacts("SMSSessionID") = IIf(m__SMSSessionIDIsNull, System.Convert.DBNull, m_SMSSessionID)
            rowContacts("SMSResult") = IIf(m__SMSResultIsNull, System.Convert.DBNull, DirectCast(m_SMSResult, System.Int32))
            rowContacts("ReminderAppointmentDate") = IIf(m__ReminderAppointmentDateIsNull, System.Convert.DBNull, DirectCast(m_ReminderAppointmentDate, System.DateTime))

            'Add the row to the ContactsDataSet.Contacts Collection
            Me.AddRowContacts()
            rowsCount = rowsCount + 1
            ' Read moves to the next row and reports whether one exists, which ends the loop at
            ' the end of the results.
            cmContactsSelect2.HasMoreRows = ContactsSelect2.Read()
        End While
        ' The reader is closed before Cleanup disposes the DataStore.
        ContactsSelect2.Close()
        'Dispose command object, release DB resources
        Cleanup()
    End Sub
    Protected Sub Cleanup()
        dsDefault.Dispose()
    End Sub

    ''' <summary>
    ''' AcceptChanges right after adding marks the row Unchanged, so loaded rows do not show as
    ''' pending inserts in the DataSet.
    ''' </summary>
    Private Sub AddRowContacts()
        ' Add the row to the ContactsDataSet.Contacts Collection
        dpSMSResultsSet.Contacts.AddContactsRow(Me.rowContacts)
        Me.rowContacts.AcceptChanges()
    End Sub

    ''' <summary>
    ''' Default sort is ContactTypeID ascending, the only entry placed in Order at construction.
    ''' </summary>
    Private Sub Init_order_Contacts()
        Me.Order = New ArrayList()
        Me.Order.Add(New dpSMSResultsDataAdapter.OrderAttribute(Attribute.ContactTypeID, True))
    End Sub
    ''' <summary>
    ''' Maps an Attribute to its bracketed column name, e.g. Attribute.ContactDate (3) gives
    ''' "[ContactDate]".
    ''' </summary>
    Public Shared Function GetAttributeName(ByVal attribute As dpSMSResultsDataAdapter.Attribute) As String
        GetAttributeName = attributeNames(attribute)
    End Function
    ''' <summary>
    ''' Clears the working fields before each dated fill so values from a previous run do not carry
    ''' over. Assigning Nothing gives each value type its default, e.g. Guid.Empty for the GUIDs and
    ''' 0 for the integers.
    ''' </summary>
    Private Sub Initialize()
        'set initial values for all private attributes inside the procedure.
        resourceManager = Deklarit.Utils.ResourceManager.Instance
        resourceManagerTables = New System.Resources.ResourceManager("Tables", Reflection.Assembly.GetExecutingAssembly())
        AV8Contact = Nothing
        AV9Reminde = Nothing
        scmdbuf = ""
        sWhereString = ""
        m_RecordCount = 0
        dktmp_char1 = ""
        m__ContactGUIDIsNull = False
        m_ContactGUID = Nothing
        m__ClientGUIDIsNull = False
        m_ClientGUID = Nothing
        m__ContactTypeIDIsNull = False
        m_ContactTypeID = Nothing
        m__ContactDateIsNull = False
        m_ContactDate = Nothing
        m__ContactTimeIsNull = False
        m_ContactTime = Nothing
        m__MessageDetailIsNull = False
        m_MessageDetail = ""
        m__LetterIDIsNull = False
        m_LetterID = Nothing
        m__SMSMsgIDIsNull = False
        m_SMSMsgID = ""
        m__SMSSessionIDIsNull = False
        m_SMSSessionID = ""
        m__SMSResultIsNull = False
        m_SMSResult = Nothing
        m__ReminderAppointmentDateIsNull = False
        m_ReminderAppointmentDate = Nothing
        ' An explicitly set Transaction takes precedence, and the thread slot is read only when
        ' none is set. The value taken from the slot stays in place for later calls.
        If (Transaction Is Nothing) Then
            Transaction = CType(System.Threading.Thread.GetData(System.Threading.Thread.GetNamedDataSlot(DeklaritTransaction.TransactionSlotName)), System.Data.IDbTransaction)
        End If
    End Sub
End Class ' dpSMSResultsDataAdapter.
End Namespace
