Imports vellaLix.MPBF
Imports System.Text
Imports Deklarit.Data
Imports Deklarit.Utils

Namespace MPBF.SQL
''' <summary>
''' Deklarit 2.6.0 Release 8
''' </summary>
Public Class dpSMSResultsDataAdapter
    Implements System.Data.IDataAdapter, IdpSMSResultsDataAdapter


    ''' <summary>
    ''' This is the target dataset of the current fill. Each Fill overload sets it, and
    ''' executePrivate adds rows to it.
    ''' </summary>
    Private dpSMSResultsSet As ContactsDataSet

    ''' <summary>
    ''' Set this before Fill or GetRecordCount. If it is Nothing, Fill and FillPage take the
    ''' transaction from the thread slot.
    ''' </summary>
    Private daCurrentTransaction As System.Data.IDbTransaction
    ''' <summary>
    ''' Current Transaction the Data Adapter will use.
    ''' This property should be set before calling Fill, GetRecordCount, Insert, Update or Delete
    ''' </summary>
    ''' <value></value>
    Public Property Transaction() As System.Data.IDbTransaction Implements IdpSMSResultsDataAdapter.Transaction
        Get
            Return daCurrentTransaction
        End Get
        Set(ByVal Value As System.Data.IDbTransaction)
            daCurrentTransaction = Value
        End Set
    End Property

    ''' <summary>
    ''' Current order-attribute that decides how records are ordered in the returned datarow.
    ''' This property should be set before calling Fill.
    ''' </summary>
    ''' <value></value>
    Public Property Order() As System.Collections.ArrayList
        Get
            Return orderArray
        End Get
        Set(ByVal Value As System.Collections.ArrayList)
            orderArray = Value
        End Set
    End Property

    Private filterCondition As String
    Private filterString As String
    Private filterStringCond As String

    ''' <summary>
    ''' This holds the current sort-order of the DataRow. The sort order is decided based on the 
    ''' orderAttributes
    ''' </summary>
    Private orderString, reverseOrderString As String
    Private orderArray As System.Collections.ArrayList

    ''' <summary>
    ''' These will be used while filling the DataSet. These are provided so that 
    ''' adodb's resultset might be used directly. Users of the DataAdapter do not 
    ''' need to access this. System.Data.Common.DbParameter is used because this module
    ''' should work with all dbms providers, including odbc provider
    ''' </summary>
    Private fillDataParameters() As System.Data.Common.DbParameter
    ''' <summary>
    ''' This is the row being built in executePrivate before AddRowContacts adds it.
    ''' </summary>
    Private rowContacts As ContactsDataSet.ContactsRow
    ''' <summary>
    ''' The RecordCount for the last executed datarow. This is the entire
    ''' data-row count
    ''' </summary>
    Private m_RecordCount As Integer
    Private m_ContactTypeID As Integer
    Private m_LetterID As Integer
    Private m_SMSResult As Integer

#Region "  Definition of the orderattributes "
    ''' <summary>
    ''' The fields in the dpSMSResults that can be used to order the dpSMSResult. These
    ''' work as Key's to the Order Collection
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
    ''' This array is indexed by the Attribute enum value, so its entries must stay in the same
    ''' order as the enum members.
    ''' </summary>
    Private Shared attributeNames As String() = New String() _
    { _
        "TM1.[ContactGUID]" _
        , "TM1.[ClientGUID]" _
        , "TM1.[ContactTypeID]" _
        , "TM1.[ContactDate]" _
        , "TM1.[ContactTime]" _
        , "TM1.[MessageDetail]" _
        , "TM1.[LetterID]" _
        , "TM1.[SMSMsgID]" _
        , "TM1.[SMSSessionID]" _
        , "TM1.[SMSResult]" _
        , "TM1.[ReminderAppointmentDate]" _
    }

    ''' <summary>
    ''' The OrderAttributes holds the sortOrder of the orderAttributes.
    ''' An orderAttribute consists of a orderAttributeName, which should be one
    ''' of the columns from db table, and this orderAttributeName
    ''' is used as the key to decide the Sort Order
    ''' </summary>
    Public Class OrderAttribute
        ''' <summary>
        ''' Order-Attribute name
        ''' </summary>
        Public OrderAttributeName As Attribute

        ''' <summary>
        ''' Order-Attribute Type
        ''' True if the order is ascending. False if the order is descending
        ''' </summary>
        Public OrderAttributeAscending As Boolean

        ''' <summary>
        ''' sort-order string for the attribute, created based on the name
        ''' </summary>
        Public OrderAttributeString As String


        ''' <summary>
        ''' Creates an Order-Attribute Key-Value Pair which can be used as elements of the Order Collection to
        ''' sort result from a select clause. The Key is the Attribute
        ''' The Value has two parts. One is a bool which decides the order of the sort order on that attribute
        ''' The other part is the sort-order string for the attribtue
        ''' </summary>
        ''' <param name="orderAttributeName"></param>
        ''' <param name="orderAttributeAscending"></param>
        ''' <remarks></remarks>
        Public Sub New(ByVal orderAttributeName As Attribute, ByVal orderAttributeAscending As Boolean)
            Me.OrderAttributeName = orderAttributeName
            Me.OrderAttributeAscending = orderAttributeAscending
            OrderAttributeString = attributeNames(Me.OrderAttributeName)
        End Sub

        ''' <summary>
        ''' The one-argument form always sorts ascending.
        ''' </summary>
        Public Sub New(ByVal orderAttributeName As Attribute)
            Me.OrderAttributeName = orderAttributeName
            Me.OrderAttributeAscending = True
            OrderAttributeString = attributeNames(Me.OrderAttributeName)
        End Sub
    End Class

#End Region

#Region " Public static method : getOrderString  "

    ''' <summary>
    ''' Returns a string to be used in an ORDER BY clause. An attribute whose ascending flag
    ''' equals AscendingOrder is sorted ascending, otherwise DESC is appended after it
    ''' </summary>
    ''' <param name="ListOrder">collection of order-attributes. This is typically a object of the
    ''' returned by a dpDataAdapter.Order method</param>
    ''' <param name="AscendingOrder"></param>
    ''' <returns></returns>
    ''' <remarks>The orderAttributes in the Collection are ordered according to their order
    ''' of appearance in the collection. The first attribute in the collection becomes the 
    ''' major sort key, the second key becomes the second most major sort key, and so on.
    ''' </remarks>
    Public Shared Function GetOrderString(ByVal ListOrder As System.Collections.ArrayList, ByVal AscendingOrder As Boolean) As String
        Dim listAttribute As OrderAttribute
        Dim orderString As String = ""
        Dim subString As String = ""
        ' An empty list gives an empty string with no ORDER BY. For [ContactTypeID ascending,
        ' ContactDate descending], AscendingOrder True gives " ORDER BY  TM1.[ContactTypeID],
        ' TM1.[ContactDate] DESC". False flips each direction: " ORDER BY  TM1.[ContactTypeID]
        ' DESC,  TM1.[ContactDate]".
        If ListOrder.Count > 0 Then
            subString = " ORDER BY "
        End If
        ' Every element must be an OrderAttribute; any other element throws InvalidCastException
        ' here.
        For Each listAttribute In ListOrder
            If (listAttribute.OrderAttributeAscending = AscendingOrder) Then
                orderString = orderString + subString + " " + listAttribute.OrderAttributeString
            Else
                orderString = orderString + subString + " " + listAttribute.OrderAttributeString + " DESC"
            End If
            subString = ", "
        Next
        Return orderString
    End Function

#End Region

#Region " IDataAdapter implementation "

    Public Property MissingMappingAction() As System.Data.MissingMappingAction Implements System.Data.IDataAdapter.MissingMappingAction
        Get
            ' The value is fixed; the setter ignores assignments.
            Return System.Data.MissingMappingAction.Passthrough
        End Get
        Set(ByVal Value As System.Data.MissingMappingAction)
            ' Do nothing.
        End Set
    End Property

    ' MissingSchemaAction 
    ' Only Ignore is supported for This DataAdapter.

    Public Property MissingSchemaAction() As System.Data.MissingSchemaAction Implements System.Data.IDataAdapter.MissingSchemaAction
        Get
            Return System.Data.MissingSchemaAction.Ignore
        End Get
        Set(ByVal Value As System.Data.MissingSchemaAction)
            ' Do nothing.
        End Set
    End Property

    ' TableMappings 
    ' Return an empty DataTableMappingCollection In order To prevent 
    ' a null reference exception from within the 
    ' DbDataAdapater.MapTable method.

    Public ReadOnly Property TableMappings() As System.Data.ITableMappingCollection Implements System.Data.IDataAdapter.TableMappings
        Get
            Dim dtm As New System.Data.Common.DataTableMappingCollection
            Return DirectCast(dtm, System.Data.ITableMappingCollection)
        End Get
    End Property

    ' FillSchema 
    ' This DataAdapter does Not support schema retrieval.
    ' Return an empty table.

    Public Overridable Function FillSchema(ByVal dataSet As DataSet, ByVal schemaType As SchemaType) As DataTable() Implements System.Data.IDataAdapter.FillSchema
        Dim arrDt(dataSet.Tables.Count - 1) As DataTable
        dataSet.Tables.CopyTo(arrDt, 0)
        Return arrDt
    End Function

    ' Update Not supported for this DataAdapter.

    Public Overridable Function Update(ByVal dataSet As DataSet) As Integer Implements System.Data.IDataAdapter.Update
        ' Update always throws InvalidOperationException.
        Throw New System.InvalidOperationException()
    End Function

    ' GetFillParameters 
    ' Returns an array of dpSMSResult parameters.

    Public Overridable Function GetFillParameters() As System.Data.IDataParameter() Implements System.Data.IDataAdapter.GetFillParameters
        If Me.fillDataParameters Is Nothing Then
            Dim factory As System.Data.Common.DbProviderFactory
            ' GetFactory throws unless the SqlClient provider is registered with
            ' DbProviderFactories.
            factory = System.Data.Common.DbProviderFactories.GetFactory("System.Data.SqlClient")

            Dim tmp As System.Data.Common.DbParameter
            tmp = factory.CreateParameter()

            tmp.ParameterName = "ContactDate"
            tmp.DbType = DbType.Date

            Dim tmp2 As System.Data.Common.DbParameter
            tmp2 = factory.CreateParameter()

            tmp2.ParameterName = "ReminderAppointmentDate"
            tmp2.DbType = DbType.Date

            ' These parameters are not attached to any command, because the dates go into the SQL
            ' as literals. They only keep the last dates so that the overloads without dates can
            ' reuse them.
            Me.fillDataParameters = New System.Data.Common.DbParameter() {tmp, tmp2}
        End If
        Return Me.fillDataParameters
    End Function

    ' Sets the parameter values. These values can be used by 
    ' inheriting class via the GetFillParameters() 

    Private Sub SetFillParameters(ByVal contactDate As DateTime, ByVal reminderAppointmentDate As DateTime)
        ' The parameter array is created on first use.
        If Me.fillDataParameters Is Nothing Then
            Me.GetFillParameters()
        End If
        ' The values are boxed DateTime and so are never Nothing after this. The checks in the
        ' queries then depend on the dates alone.
        Me.fillDataParameters(0).Value = contactDate
        Me.fillDataParameters(1).Value = reminderAppointmentDate
    End Sub

    ''' <summary>
    ''' Loads the data from the primary data store by executing the query.  
    ''' The values are stored in the ContactsDataSet object.
    ''' </summary>
    ''' <param name="dataSet">ContactsDataSet object that will receive the database contents in the
    ''' Contacts table</param>
    ''' <param name="contactDate"> value</param>
    ''' <param name="reminderAppointmentDate"> value</param>
    ''' <returns>
    ''' Always 0.
    ''' </returns>
    Public Overridable Function Fill(ByVal dataSet As ContactsDataSet, ByVal contactDate As DateTime, ByVal reminderAppointmentDate As DateTime) As Integer Implements IdpSMSResultsDataAdapter.Fill
        ' Initialize must run first. It pulls the transaction from the thread slot before the
        ' connection is opened with it. It also resets AV8Contact and AV9Reminde, which are only
        ' set afterwards.
        Initialize()
        Try
            connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
            Me.dpSMSResultsSet = dataSet
            SetFillParameters(contactDate, reminderAppointmentDate)
            AV8Contact = DateTimeUtil.ResetTime(contactDate)
            AV9Reminde = DateTimeUtil.ResetTime(reminderAppointmentDate)
            ' The order strings are rebuilt on every call, so changes made to Order after construction
            ' take effect.
            orderString = GetOrderString(Me.Order, True)
            reverseOrderString = GetOrderString(Me.Order, False)
            Me.executePrivate(0, -1 ) 
        Finally
            ' The Finally disposes the data store even when the query throws.
            Me.Cleanup()
        End Try
        Return 0
    End Function
    ''' <summary>
    ''' Returns a page of records from the primary data store by executing the query. The page is defined 
    ''' by the <I>maxRows</I> and the <I>startRow</I> parameters. The data is returned in the same order 
    ''' as the data returned by the <code>Fill</code> method. The <I>maxRows</I> parameter indicates the 
    ''' number of records returned in the page. If there are less no of records left after the <I>startRow</I>, 
    ''' a partial page is returned. For example, suppose <I>maxRows</I> = 25 but only 20 records 
    ''' remain in the result set after <I>startRow</I>. In this case, the last 20 records will be 
    ''' returned in the page. If the <I>startRow</I> is beyond the end of the result set, an empty 
    ''' dataset will be returned. The result set begins with row 0.
    ''' </summary>
    ''' <param name="dataSet">ContactsDataSet object that will receive the database contents in 
    ''' the Contacts table</param>
    ''' <param name="contactDate"> value</param>
    ''' <param name="reminderAppointmentDate"> value</param>
    ''' <param name="startRow">zero based result set starting row</param>
    ''' <param name="maxRows">max no of records returned in the page</param>
    ''' <returns>
    ''' Always 0.
    ''' </returns>
    ''' <remarks>
    ''' In order to sort the records before paging, it is suggested that the <code>ORDER</code> property be used. 
    ''' Database providers use different methods to implement paging. To take full advantage of the database server,
    ''' an <code>ORDER</code> should be specified. If no order is specified the result set might not
    ''' be returned in the same order across different pages.
    ''' </remarks>
    Public Overridable Function FillPage(ByVal dataSet As ContactsDataSet, ByVal contactDate As DateTime, ByVal reminderAppointmentDate As DateTime, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IdpSMSResultsDataAdapter.FillPage
        Initialize()
        Try
            connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
            Me.dpSMSResultsSet = dataSet
            SetFillParameters(contactDate, reminderAppointmentDate)
            AV8Contact = DateTimeUtil.ResetTime(contactDate)
            AV9Reminde = DateTimeUtil.ResetTime(reminderAppointmentDate)
            orderString = GetOrderString(Me.Order, True)
            reverseOrderString = GetOrderString(Me.Order, False)
            Me.executePrivate(startRow, maxRows)
        Finally
            Me.Cleanup()
        End Try
        Return 0
    End Function
    ''' <summary>
    ''' Returns the total number of records returned by the query
    ''' </summary>
    ''' <param name="contactDate"> value</param>
    ''' <param name="reminderAppointmentDate"> value</param>
    ''' <returns>total number of records returned by the query</returns>
    ''' <remarks>
    ''' The returned value takes into account all the records
    ''' satisfying the conditions of the query before paging
    ''' </remarks>
    Public Overridable Function GetRecordCount(ByVal contactDate As DateTime, ByVal reminderAppointmentDate As DateTime) As Integer Implements IdpSMSResultsDataAdapter.GetRecordCount
        Dim internalRetVal As Integer
        Try
            ' Initialize is not called here, so the transaction is whatever the Transaction
            ' property already holds.
            SetFillParameters(contactDate, reminderAppointmentDate)
            internalRetVal = GetInternalRecordCount(contactDate, reminderAppointmentDate)
        Finally
            Me.Cleanup()
        End Try
        Return internalRetVal
    End Function

    ''' <summary>
    ''' The count is stored in m_RecordCount as well as returned.
    ''' </summary>
    Private Function GetInternalRecordCount(ByVal contactDate As DateTime, ByVal reminderAppointmentDate As DateTime) As Integer
        Me.connDefault = Me.dsDefault.GetReadWriteConnection(Me.daCurrentTransaction)
        scmdbuf = "SELECT COUNT(*) FROM [Contacts]"
        scmdbuf += " WHERE ([ContactTypeID] = 3)"
        sWhereString = ""
        ' These conditions mirror the ones in executePrivate, so GetRecordCount counts the same
        ' rows Fill returns. Change both together.
        If Not (fillDataParameters(0).Value Is Nothing) AndAlso contactDate <> Nothing Then
            sWhereString = sWhereString + " and ([ContactDate] = " + CStr(IIf(CDate(contactDate) > DateTimeUtil.YMDToD(1753, 1, 1), "convert( DATETIME,'" & DateTimeUtil.DToC(contactDate, 0) & "',102)", "convert( DATETIME, '17530101', 112 )")) + ")"
        End If
        If Not (fillDataParameters(1).Value Is Nothing) AndAlso reminderAppointmentDate <> Nothing Then
            sWhereString = sWhereString + " and ([ReminderAppointmentDate] = " + CStr(IIf(CDate(reminderAppointmentDate) > DateTimeUtil.YMDToD(1753, 1, 1), "convert( DATETIME,'" & DateTimeUtil.DToC(reminderAppointmentDate, 0) & "',102)", "convert( DATETIME, '17530101', 112 )")) + ")"
        End If
        scmdbuf = scmdbuf + sWhereString
        cmContactsSelect1 = Me.connDefault.GetCommand(scmdbuf, False)
        ' Or keeps the flags already in the mask and adds NoDataOK.
        cmContactsSelect1.errormask = cmContactsSelect1.errormask Or ErrorMask.NoDataOK
        contactsSelect1 = cmContactsSelect1.FetchData()

        ' A DBNull count is taken as 0.
        If contactsSelect1.IsDBNull(0) Then
            Me.m_RecordCount = 0
        Else
            Me.m_RecordCount = contactsSelect1.GetInt32(0)
        End If
        contactsSelect1.Close()
        Return Me.m_RecordCount
    End Function
    ''' <summary>
    ''' Loads the data from the primary data store by executing the query.  
    ''' The values are stored in the System.Data.DataSet object.
    ''' </summary>
    ''' <param name="dataSet">ADO.NET System.Data.DataSet object that will receive the database contents in 
    ''' the Contacts table</param>
    ''' <returns>
    ''' Always 0.
    ''' </returns>
    ''' <remarks> Only fills the parent table. Does not fill child table</remarks>

    Public Overridable Function Fill(ByVal dataSet As System.Data.DataSet) As Integer Implements System.Data.IDataAdapter.Fill, IdpSMSResultsDataAdapter.Fill
        ' A DataSet that is not a ContactsDataSet is filled through a new one and merged.
        dpSMSResultsSet = TryCast(dataSet, ContactsDataSet)
        If Not dpSMSResultsSet Is Nothing Then
            ' The variable is typed ContactsDataSet, so this call binds to the ContactsDataSet
            ' overload, not back to this method.
            Return Fill(dpSMSResultsSet)
        Else
            dpSMSResultsSet = New ContactsDataSet
            Fill(dpSMSResultsSet)
            ' dataSet.Merge works for both strongly typed and general dataset.
            dataSet.Merge(dpSMSResultsSet)
            Return 0
        End If
    End Function

    ''' <summary>
    ''' Returns a page of records from the primary data store by executing the query. The page is defined 
    ''' by the <I>maxRows</I> and the <I>startRow</I> parameters. The data is returned in the same order 
    ''' as the data returned by the <code>Fill</code> method. The <I>maxRows</I> parameter indicates the 
    ''' number of records returned in the page. If there are less no of records left after the <I>startRow</I>, 
    ''' a partial page is returned. For example, suppose <I>maxRows</I> = 25 but only 20 records 
    ''' remain in the result set after <I>startRow</I>. In this case, the last 20 records will be 
    ''' returned in the page. If the <I>startRow</I> is beyond the end of the result set, an empty 
    ''' dataset will be returned. The result set begins with row 0.
    ''' </summary>
    ''' <param name="dataSet">ADO.NET System.Data.DataSet object that will receive the database contents in 
    ''' the Contacts table</param>
    ''' <param name="startRow">zero based result set starting row</param>
    ''' <param name="maxRows">max no of records returned in the page</param>
    ''' <returns>
    ''' Always 0.
    ''' </returns>
    ''' <remarks> 
    ''' In order to sort the records before paging, it is suggested that the <code>ORDER</code> property be used. 
    ''' Database providers use different methods to implement paging. To take full advantage of the database server,
    ''' an <code>ORDER</code> should be specified. If no order is specified the result set might not
    ''' be returned in the same order across different pages. 
    ''' </remarks>
    Public Overridable Function FillPage(ByVal dataSet As System.Data.DataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IdpSMSResultsDataAdapter.FillPage
        dpSMSResultsSet = TryCast(dataSet, ContactsDataSet)
        If Not dpSMSResultsSet Is Nothing Then
            Return FillPage(dpSMSResultsSet, startRow, maxRows)
        Else
            dpSMSResultsSet = New ContactsDataSet
            FillPage(dpSMSResultsSet, startRow, maxRows)
            ' dataSet.Merge works for both strongly typed and general dataset.
            dataSet.Merge(dpSMSResultsSet)
            Return 0
        End If
    End Function

    ''' <summary>
    ''' Loads the data from the primary data store by executing the query
    ''' with the current fill parameter values.
    ''' </summary>
    ''' <param name="dataSet">ContactsDataSet object that will receive the database 
    ''' contents in the Contacts table</param>
    ''' <returns>
    ''' Always 0.
    ''' </returns>
    Public Overridable Function Fill(ByVal dataSet As ContactsDataSet) As Integer Implements IdpSMSResultsDataAdapter.Fill
        If Not Me.fillDataParameters Is Nothing Then
            ' The dates are recovered from the stored parameter values through ToString and
            ' DateTime.Parse, both in the current culture. If no earlier call to
            ' GetFillParameters, a dated Fill, FillPage or GetRecordCount created the parameters,
            ' ArgumentException is thrown. If the parameters exist but no value was ever set,
            ' Value.ToString throws.
            Me.Fill(dataSet, DateTime.Parse(Me.fillDataParameters(0).Value.ToString), DateTime.Parse(Me.fillDataParameters(1).Value.ToString))
        Else
            Throw New ArgumentException
        End If
        Return 0
    End Function

    ''' <summary>
    ''' Loads a page of records from the primary data store by executing the query.  
    ''' The values are stored in the ContactsDataSet object.
    ''' </summary>
    ''' <param name="dataSet">ContactsDataSet object that will receive the database 
    ''' contents in the Contacts table</param>
    ''' <param name="startRow">zero based result set starting row</param>
    ''' <param name="maxRows">max no of records returned in the page</param>
    ''' <returns>
    ''' Always 0.
    ''' </returns>
    Public Overridable Function FillPage(ByVal dataSet As ContactsDataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IdpSMSResultsDataAdapter.FillPage
        If Not Me.fillDataParameters Is Nothing Then
            ' This reuses the stored dates the same way as the Fill overload above.
            Me.FillPage(dataSet, DateTime.Parse(Me.fillDataParameters(0).Value.ToString), DateTime.Parse(Me.fillDataParameters(1).Value.ToString), startRow, maxRows)
        Else
            Throw New ArgumentException
        End If
        Return 0
    End Function
#End Region

    Private scmdbuf, sWhereString, m_WhereString As String
    Private dktmp_char1 As String
    Private sDynOrderString, sDynRevOrderString As String
    Private sWhereSep As String

    Private m_ContactTime As DateTime
    ' Parameter 
    Private AV8Contact As DateTime
    Private AV9Reminde As DateTime


    Private m_ContactDate As DateTime
    Private m_ReminderAppointmentDate As DateTime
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

    Private m_ContactGUID As Guid
    Private m_ClientGUID As Guid

    Private dsDefault As Deklarit.Data.DataStore

    Private resourceManager As System.Resources.ResourceManager
    Private resourceManagerTables As System.Resources.ResourceManager

    Private connDefault As Deklarit.Data.ReadWriteConnection

    Private cmContactsSelect1 As Deklarit.Data.ReadWriteCommand
    Private contactsSelect1 As System.Data.IDataReader

    Private cmContactsSelect2 As Deklarit.Data.ReadWriteCommand
    Private contactsSelect2 As System.Data.IDataReader
#Region " Public Constructor code "

    ''' <summary>
    ''' Initializes a new instance of the dpSMSResultsDataAdapter object.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        ' Each adapter instance gets one data store, built from the configured connection string.
        dsDefault = New Deklarit.Data.DataStore(New Deklarit.Data.SqlServer2005Handler, "System.Data.SqlClient", Configuration.ConnectionString, DeklaritTransaction.TransactionSlotName)
        Init_order_Contacts()
        orderString = GetOrderString(Me.Order, True)
        reverseOrderString = GetOrderString(Me.Order, False)
    End Sub

#End Region

#Region " executePrivate method: start of procedure code for Online Query "


    ''' <summary>
    ''' This expects connDefault, fillDataParameters and dpSMSResultsSet to be set, as Fill and
    ''' FillPage do before calling it. It ends by disposing the data store.
    ''' </summary>
    Public Sub executePrivate(ByVal startRow As Integer, ByVal maxRows As Integer)
        ' start of SQL Statements defined by the Online Query Generator
        ' Generating code for dialog		query
        m_WhereString = ""
        ' Generating code for query		allRecord 
        m_WhereString = m_WhereString + " WHERE (TM1.[ContactTypeID] = 3)"

        sWhereString = ""
        ' A date equal to DateTime.MinValue (Nothing for a DateTime) turns its filter off. Dates
        ' after 1753-01-01, the lowest value a SQL Server DATETIME holds, are embedded as literals
        ' converted with style 102. Earlier dates are clamped to 1753-01-01. The literal is built
        ' from DToC output, so that output must stay in the form style 102 reads.
        If Not (fillDataParameters(0).Value Is Nothing) AndAlso AV8Contact <> Nothing Then
            sWhereString = String.Format("{0} and (TM1.[ContactDate] = {1})", sWhereString, CStr(IIf(CDate(AV8Contact) > DateTimeUtil.YMDToD(1753, 1, 1), String.Format("convert( DATETIME,'{0}',102)", DateTimeUtil.DToC(AV8Contact, 0)), "convert( DATETIME, '17530101', 112 )")))
        End If
        If Not (fillDataParameters(1).Value Is Nothing) AndAlso AV9Reminde <> Nothing Then
            sWhereString = String.Format("{0} and (TM1.[ReminderAppointmentDate] = {1})", sWhereString, CStr(IIf(CDate(AV9Reminde) > DateTimeUtil.YMDToD(1753, 1, 1), String.Format("convert( DATETIME,'{0}',102)", DateTimeUtil.DToC(AV9Reminde, 0)), "convert( DATETIME, '17530101', 112 )")))
        End If
        m_WhereString += sWhereString


        ' Initializing the Order String
        sDynOrderString = ""
        sDynRevOrderString = ""

        ' Both order strings are copied only when Order produced a non-empty ORDER BY.
        If String.Compare(orderString.TrimEnd(" "c), "".TrimEnd(" "c), False, System.Globalization.CultureInfo.CurrentCulture) <> 0 Then
            sDynOrderString = sDynOrderString + orderString
            sDynRevOrderString = sDynRevOrderString + reverseOrderString
        End If


        ' separator used for adding joining  condition to the where
        ' If there is already a part of the where condition ( if these
        ' are more than one joins ) in the where part  then put 'and' as
        ' a separator or put 'where' instead
        sWhereSep = ""
        If String.Compare(m_WhereString.TrimEnd(" "c), "".TrimEnd(" "c), False, System.Globalization.CultureInfo.CurrentCulture) <> 0 Then
            sWhereSep = " AND "
        Else
            sWhereSep = " WHERE "
        End If


        If maxRows >= 0 Then
            If startRow = 0 Then
                ' The first page uses TOP instead of ROW_NUMBER. maxRows = 0 gives TOP 0, and the
                ' loop below exits at once, leaving the dataset unchanged.
                scmdbuf = String.Format("SELECT TOP {0}  TM1.[ContactGUID], TM1.[ClientGUID], TM1.[ContactTypeID], TM1.[ContactDate], TM1.[ContactTime], TM1.[MessageDetail], TM1.[LetterID], TM1.[SMSMsgID], TM1.[SMSSessionID], TM1.[SMSResult], TM1.[ReminderAppointmentDate]  FROM [Contacts] TM1{1}{2}", maxRows, m_WhereString, CStr(IIf(sDynOrderString.Length = 0, " ORDER BY TM1.[ContactGUID] ", sDynOrderString)))
            Else
                ' ROW_NUMBER is 1-based and BETWEEN is inclusive, so the zero-based startRow is
                ' shifted by one. With startRow = 50 and maxRows = 25, the rows numbered 51 to 75
                ' are returned. ROW_NUMBER needs an ORDER BY, which is why ContactGUID is put in
                ' when no order is set.
                scmdbuf = String.Format(" SELECT * FROM ( SELECT  TM1.[ContactGUID], TM1.[ClientGUID], TM1.[ContactTypeID], TM1.[ContactDate], TM1.[ContactTime], TM1.[MessageDetail], TM1.[LetterID], TM1.[SMSMsgID], TM1.[SMSSessionID], TM1.[SMSResult], TM1.[ReminderAppointmentDate], ROW_NUMBER() OVER  ( {0} ) AS DK_PAGENUM   FROM [Contacts] TM1 {1} ) AS DK_PAGE WHERE DK_PAGENUM BETWEEN {2} AND {3}", CStr(IIf(sDynOrderString.Length = 0, " ORDER BY TM1.[ContactGUID] ", sDynOrderString)), m_WhereString, startRow + 1, startRow + maxRows)
            End If

        Else
            ' Without paging no ContactGUID fallback is added, so an empty Order list gives rows
            ' in whatever order the server returns.
            scmdbuf = String.Format("SELECT TM1.[ContactGUID], TM1.[ClientGUID], TM1.[ContactTypeID], TM1.[ContactDate], TM1.[ContactTime], TM1.[MessageDetail], TM1.[LetterID], TM1.[SMSMsgID], TM1.[SMSSessionID], TM1.[SMSResult], TM1.[ReminderAppointmentDate] FROM [Contacts] TM1{0}{1}", m_WhereString, sDynOrderString)
        End If
        cmContactsSelect2 = Me.connDefault.GetCommand(scmdbuf, False)
        cmContactsSelect2.errormask = cmContactsSelect2.errormask Or ErrorMask.NoDataOK
        contactsSelect2 = cmContactsSelect2.FetchData()

        Dim firstRowIndex As Integer = 0
        ' maxRows of -1 from Fill never equals the counter, so every row is read. A non-negative
        ' maxRows stops the loop after that many rows even if the query returned more.
        While cmContactsSelect2.HasMoreRows AndAlso firstRowIndex <> maxRows
            ' Column indexes 0 to 10 follow the column order of the SELECT lists above. Reordering
            ' those columns means changing these indexes.
            m_ContactGUID = dsDefault.Db.GetGuidNE(contactsSelect2, 0, m__ContactGUIDIsNull)
            m_ClientGUID = dsDefault.Db.GetGuidNE(contactsSelect2, 1, m__ClientGUIDIsNull)
            m_ContactTypeID = dsDefault.Db.GetInt32(contactsSelect2, 2, m__ContactTypeIDIsNull)
            m_ContactDate = dsDefault.Db.GetDateTime(contactsSelect2, 3, m__ContactDateIsNull)
            m_ContactTime = dsDefault.Db.GetDateTime(contactsSelect2, 4, m__ContactTimeIsNull)
            m_MessageDetail = dsDefault.Db.GetString(contactsSelect2, 5, m__MessageDetailIsNull)
            m_LetterID = dsDefault.Db.GetInt32(contactsSelect2, 6, m__LetterIDIsNull)
            m_SMSMsgID = dsDefault.Db.GetString(contactsSelect2, 7, m__SMSMsgIDIsNull)
            m_SMSSessionID = dsDefault.Db.GetString(contactsSelect2, 8, m__SMSSessionIDIsNull)
            m_SMSResult = dsDefault.Db.GetInt32(contactsSelect2, 9, m__SMSResultIsNull)
            m_ReminderAppointmentDate = dsDefault.Db.GetDateTime(contactsSelect2, 10, m__ReminderAppointmentDateIsNull)

            rowContacts = Me.dpSMSResultsSet.Contacts.NewContactsRow
            ' Each IsNull flag is set by the reader call above and decides between DBNull and the
            ' value read.
            rowContacts.Item("ContactGUID") = IIf(m__ContactGUIDIsNull, System.Convert.DBNull, m_ContactGUID)
            rowContacts.Item("ClientGUID") = IIf(m__ClientGUIDIsNull, System.Convert.DBNull, m_ClientGUID)
            rowContacts.Item("ContactTypeID") = IIf(m__ContactTypeIDIsNull, System.Convert.DBNull, m_ContactTypeID)
            rowContacts.Item("ContactDate") = IIf(m__ContactDateIsNull, System.Convert.DBNull, m_ContactDate)
            rowContacts.Item("ContactTime") = IIf(m__ContactTimeIsNull, System.Convert.DBNull, m_ContactTime)
            rowContacts.Item("MessageDetail") = IIf(m__MessageDetailIsNull, System.Convert.DBNull, m_MessageDetail)
            rowContacts.Item("LetterID") = IIf(m__LetterIDIsNull, System.Convert.DBNull, m_LetterID)
            rowContacts.Item("SMSMsgID") = IIf(m__SMSMsgIDIsNull, System.Convert.DBNull, m_SMSMsgID)
            rowContacts.Item("SMSSessionID") = IIf(m__SMSSessionIDIsNull, System.Convert.DBNull, m_SMSSessionID)
            rowContacts.Item("SMSResult") = IIf(m__SMSResultIsNull, System.Convert.DBNull, m_SMSResult)
            rowContacts.Item("ReminderAppointmentDate") = IIf(m__ReminderAppointmentDateIsNull, System.Convert.DBNull, m_ReminderAppointmentDate)
            AddRowContacts()
            firstRowIndex += 1
            ' The loop ends when Read returns False.
            cmContactsSelect2.HasMoreRows = contactsSelect2.Read()
        End While

        ' end of SQL Statements defined by the Online Query Generator
        contactsSelect2.Close()
        Cleanup()

    End Sub

#End Region

#Region " method to cleanup Data Stores "

    ''' <summary>
    ''' This is called from executePrivate and from the Finally blocks of the public methods, so it
    ''' can run twice in one fill.
    ''' </summary>
    Protected Sub Cleanup()
        dsDefault.Dispose()
    End Sub

#End Region

#Region " method to add a new Contacts row to the dataset "


    Private Sub AddRowContacts()

        Me.dpSMSResultsSet.Contacts.AddContactsRow(rowContacts)
        ' AcceptChanges marks the row Unchanged, so the filled rows are not seen as pending
        ' inserts.
        rowContacts.AcceptChanges()

    End Sub

#End Region

#Region " method to initialize the Order Collection for Contacts "

    Private Sub Init_order_Contacts()
        Me.Order = New System.Collections.ArrayList()
        ' This is the default order. Every row returned has ContactTypeID 3, so this key alone
        ' does not fix the order between rows. Add keys through Order when pages must come back in
        ' a stable order.
        Me.Order.Add(New OrderAttribute(Attribute.ContactTypeID, True))
    End Sub

#End Region


#Region " Public static method : getAttributeName  "

    ''' <summary>
    ''' Returns the Sort-Order-String for an attribute.
    ''' </summary>
    ''' <param name="attribute"></param>
    ''' <returns>The sort-order-string of the attribute</returns>
    ''' <remarks></remarks>
    Public Shared Function GetAttributeName(ByVal attribute As Attribute) As String
        Return attributeNames(attribute)
    End Function

#End Region

#Region " private method to add initialize the resourceManager and StringBuffer objects "

    Private Sub Initialize()
        resourceManager = Deklarit.Utils.ResourceManager.Instance

        resourceManagerTables = New System.Resources.ResourceManager("Tables", System.Reflection.Assembly.GetExecutingAssembly())
        AV8Contact = DateTime.MinValue
        AV9Reminde = DateTime.MinValue

        scmdbuf = ""
        sWhereString = ""
        m_RecordCount = 0
        m_WhereString = ""
        dktmp_char1 = ""
        sDynOrderString = ""
        sDynRevOrderString = ""
        sWhereSep = ""
        m__ContactGUIDIsNull = False
        m_ContactGUID = Guid.Empty
        m__ClientGUIDIsNull = False
        m_ClientGUID = Guid.Empty
        m__ContactTypeIDIsNull = False
        m_ContactTypeID = 0
        m__ContactDateIsNull = False
        m_ContactDate = DateTime.MinValue
        m__ContactTimeIsNull = False
        m_ContactTime = DateTime.MinValue
        m__MessageDetailIsNull = False
        m_MessageDetail = ""
        m__LetterIDIsNull = False
        m_LetterID = 0
        m__SMSMsgIDIsNull = False
        m_SMSMsgID = ""
        m__SMSSessionIDIsNull = False
        m_SMSSessionID = ""
        m__SMSResultIsNull = False
        m_SMSResult = 0
        m__ReminderAppointmentDateIsNull = False
        m_ReminderAppointmentDate = DateTime.MinValue

        If Transaction Is Nothing Then
            ' An adapter without its own transaction joins the one stored in the thread's named
            ' slot. This is the same slot name the data store was built with.
            Transaction = CType(System.Threading.Thread.GetData(System.Threading.Thread.GetNamedDataSlot(DeklaritTransaction.TransactionSlotName)), System.Data.IDbTransaction)
        End If

    End Sub

#End Region

End Class
End Namespace
