' Reads client email addresses into the Email table of a dpClientEmailsDataSet by joining Email to
' Client, applying the caller's Filter text and Order list. For each record it also looks up the
' client's latest appointment. When a cutoff date was given, clients whose latest appointment is
' earlier than the cutoff are left out, and that test runs in code rather than in SQL. Every Fill
' and FillPage overload ends in the date-taking Fill or FillPage, which calls Initialize, opens
' the connection, stores the date and runs executePrivate. The overloads without a date reuse the
' date stored by an earlier call on the same instance. The readers, the current dataset and the
' value holders are all instance fields, so calls on one instance share and overwrite them.
Imports vellaLix.MPBF.SQL
Imports Deklarit.Utils
Imports Deklarit.Data
Imports System.Threading
Imports System.Data.SqlClient
Imports System.Data.Common


Namespace MPBF.SQL
Public Class dpClientEmailsDataAdapter
   Implements IDataAdapter
   Implements IdpClientEmailsDataAdapter

    ''' <summary>
    ''' Target dataset of the current fill; it is set by every Fill and FillPage overload and read
    ''' by AddRowEmail when each row is added.
    ''' </summary>
    Private dpClientEmailsSet As dpClientEmailsDataSet
    Private daCurrentTransaction As IDbTransaction
    Private filterCondition As String  'holds the filter string that is passed by the caller 
    ''' <summary>
    ''' Derived from filterCondition by the Filter setter and placed straight after the FROM clause
    ''' by executePrivate; it stays Nothing until Filter is set, and Nothing concatenates as empty
    ''' text.
    ''' </summary>
    Private filterString As String   
    Private filterStringCond As String
    ''' <summary>
    ''' Rebuilt from Order by the constructor and by every date-taking Fill and FillPage, so a
    ''' change to Order takes effect at the next fill.
    ''' </summary>
    Private orderString As String
    Private reverseOrderString As String
    Private orderArray As ArrayList
    ''' <summary>
    ''' One-element array that remembers the last cutoff date; no command uses it as a parameter, it
    ''' only lets the date-less overloads repeat the previous date.
    ''' </summary>
    Private fillDataParameters() As SqlParameter
    Private rowEmail As dpClientEmailsDataSet.EmailRow
    ' Util Variables for used tables and index
    Private m_RecordCount As Integer  ' return by GetRecordCount method 
    Private scmdbuf As String ' hold the SQL select Statement
    Private m_WhereString As String
    ''' <summary>
    ''' The cutoff after DateTimeUtil.ResetTime; a value equal to the time-only date literal, which
    ''' is DateTime.MinValue, means no cutoff is applied.
    ''' </summary>
    Private AV8LastApp as DateTime
    Private m_LastAppointmentDate As DateTime
    ''' <summary>
    ''' Scratch value for GetLastAppointmentDate0, returned as its result.
    ''' </summary>
    Private X38Appoint as DateTime
    Private m__ClientGUIDIsNull As Boolean
    Private m__FirstNameIsNull As Boolean
    Private m__LastNameIsNull As Boolean
    Private m__EmailAddressIsNull As Boolean
    Private m__PrimaryEmailIsNull As Boolean
    Private m_PrimaryEmail As Boolean
    Private m__MailingListIsNull As Boolean
    Private m_MailingList As Boolean
    Private m__FriendlyClientIDIsNull As Boolean
    Private m__PreferredNameIsNull As Boolean
    Private m_FirstName As String
    Private m_LastName As String
    Private m_EmailAddress As String
    Private m_FriendlyClientID As String
    Private m_PreferredName As String
    Private m_ClientGUID As Guid

    ' Util variable for the DataStore and connection
    Dim dsDefault As New DataStore(New SqlServer2005Handler(), "System.Data.SqlClient", Configuration.ConnectionString, DeklaritTransaction.TransactionSlotName)
    Dim resourceManager As System.Resources.ResourceManager
    Dim resourceManagerTables As System.Resources.ResourceManager
    ''' <summary>
    ''' Opened by each date-taking Fill and FillPage; executePrivate and GetLastAppointmentDate0
    ''' build their commands on it, so they can only run after it is set.
    ''' </summary>
    Dim connDefault As ReadWriteConnection

    Dim cmEmailSelect1 As ReadWriteCommand
    Dim EmailSelect1 As IDataReader
    Dim cmEmailSelect2 As ReadWriteCommand
    Dim EmailSelect2 As IDataReader
    Dim cmClientSelect1 As ReadWriteCommand
    Dim ClientSelect1 As IDataReader
    Dim cmAppointmentsSelect1 As ReadWriteCommand
    Dim AppointmentsSelect1 As IDataReader
    ''' <summary>
    ''' Column expressions indexed by Attribute value; the eight entries must stay in the enum's
    ''' order because OrderAttribute and GetAttributeName index this array directly.
    ''' </summary>
    Private Shared attributeNames As String() = New String(7) {"T1.[ClientGUID]", "T2.[FirstName]", "T2.[LastName]", "T1.[EmailAddress]", "T1.[PrimaryEmail]", "T2.[MailingList]", "T2.[FriendlyClientID]", "T2.[PreferredName]"}

   ' Constructor
   Public Sub New()
      MyBase.New()
      ' The default order list is empty, so GetOrderString returns empty text and the query has no
      ' ORDER BY until the caller sets Order.
      Init_order_Email()
        orderString = GetOrderString(Me.Order, True)
        reverseOrderString = GetOrderString(Me.Order, False)
   End Sub

#Region "IDataAdapter"

   ' use to set the DbTransaction at the object level
   Public Overloads Property Transaction() As IDbTransaction 
      Get
         Return Me.daCurrentTransaction
      End Get
      Set(ByVal Value As IDbTransaction)
         Me.daCurrentTransaction = Value
      End Set
   End Property

   ' Set the Order string for the select statement of the Main consultation
   Public Overloads Property Order() As ArrayList
      Get
         Return Me.orderArray
      End Get
      Set(ByVal Value As ArrayList)
         Me.orderArray = Value
      End Set
   End Property

   ''' <summary>
   ''' Example: items FirstName ascending and LastName descending with AscendingOrder True give "
   ''' ORDER BY  T2.[FirstName],  T2.[LastName] DESC"; with False every direction flips, giving "
   ''' ORDER BY  T2.[FirstName] DESC,  T2.[LastName]".
   ''' </summary>
   Public Shared Function GetOrderString(ByVal ListOrder As ArrayList, ByVal AscendingOrder As Boolean) As String
      Dim OrderAtt As OrderAttribute
      Dim resultString As String = ""
      Dim Separator As String = ""

      If ListOrder.Count > 0 Then Separator = " ORDER BY "
      For Each OrderAtt In ListOrder
         If OrderAtt.OrderAttributeAscending = AscendingOrder Then
            resultString = resultString & Separator & " " & OrderAtt.OrderAttributeString
         Else
            resultString = resultString & Separator & " " & OrderAtt.OrderAttributeString & " DESC"
         End If
         ' Only the first item carries ORDER BY; each later item is joined with a comma.
         Separator = ", "
      Next
      Return resultString
   End Function

   ''' <summary>
   ''' The setter discards its value; the adapter always reports Passthrough.
   ''' </summary>
   Property MissingMappingAction() As MissingMappingAction Implements IDataAdapter.MissingMappingAction
      Get
         Return MissingMappingAction.Passthrough
      End Get
      Set(ByVal Value As MissingMappingAction)
      End Set
   End Property


   Property MissingSchemaAction() As MissingSchemaAction Implements IDataAdapter.MissingSchemaAction
      Get
         Return MissingSchemaAction.Ignore
      End Get
      Set(ByVal Value As MissingSchemaAction)
      End Set
   End Property


   ''' <summary>
   ''' A new empty collection is returned on each call, so mappings added to it are not kept.
   ''' </summary>
   ReadOnly Property TableMappings() As ITableMappingCollection Implements IDataAdapter.TableMappings
      Get
         Return New DataTableMappingCollection()
      End Get
   End Property

   Public Overridable Function FillSchema(ByVal dataSet As DataSet, ByVal schemaType As SchemaType) As DataTable() Implements IDataAdapter.FillSchema
      Dim resultTable As DataTable()

      ' ReDim on the unassigned array allocates one slot per table; with no tables the bound is -1
      ' and the result is an empty array. Only the tables already in the dataset are returned,
      ' nothing is read from the database.
      ReDim Preserve resultTable(dataSet.Tables.Count - 1)
      dataSet.Tables.CopyTo(resultTable, 0)

      Return resultTable
   End Function


   ''' <summary>
   ''' The adapter is read-only; every Update call throws.
   ''' </summary>
   Public Overridable Function Update(ByVal dataSet As DataSet) As Integer Implements IDataAdapter.Update
      Throw New System.InvalidOperationException()
   End Function

   Public Overridable Function GetFillParameters() As IDataParameter() Implements IDataAdapter.GetFillParameters
      ' Created on first use with Value unset; SetFillParameters stores the date afterwards.
      If fillDataParameters Is Nothing Then
            Dim paramLastApptDate As New SqlParameter("@LastApptDate", SqlDbType.DateTime)
            Me.fillDataParameters = New SqlParameter(0) {paramLastApptDate}
      End If
      Return fillDataParameters
   End Function


   ' Private function used to set the SQL parameters
   Private Overloads Sub SetFillParameters(ByVal lastApptDate As DateTime)

      If fillDataParameters Is Nothing Then
            GetFillParameters()
      End If
      ' Overwritten on every call, so the latest Fill, FillPage or GetRecordCount decides the date
      ' reused later.
      fillDataParameters(0).Value = lastApptDate
   End Sub
#End Region

   '
   ' Fill method for database table(s)
   '

   Public Overloads Overridable Function Fill(ByVal dataSet As dpClientEmailsDataSet, ByVal lastApptDate As DateTime) As Integer Implements IdpClientEmailsDataAdapter.Fill
      ' Initialize non Readonly Attribute to ReadOnly default value
      Initialize()

      'open connection
        Try
        ' The explicit Transaction, or the thread's one picked up by Initialize, is passed so the
        ' reads join that transaction.
        connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
        ' fill method for basic table, return dataset of rows
        dpClientEmailsSet = dataSet

        ' Initialize the parameter for the SQL Query before execution
        SetFillParameters(lastApptDate)
          ' Set after Initialize has reset it, so this call's cutoff is the one executePrivate
          ' tests.
          AV8LastApp = DateTimeUtil.ResetTime(lastApptDate) 
        Me.orderString = GetOrderString(Me.Order, True)
        Me.reverseOrderString = GetOrderString(Me.Order, False)
        ' A maxRows of -1 never equals the row counter, which starts at 0 and only grows, so every
        ' row that passes the date test is added.
        executePrivate(0, -1)
      Finally
             ' Close database resources
      Cleanup()
      End Try

      ' Return 0 because the number of rows that are affected are not known due to the fact
      ' that a Dataset may be composed of multiple tables.
      Return 0
   End Function

   '
   ' FillPage method for database table(s)
   '

   Public Overloads Overridable Function FillPage(ByVal dataSet As dpClientEmailsDataSet, ByVal lastApptDate As DateTime, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IdpClientEmailsDataAdapter.FillPage
      ' Initialize non Readonly Attribute to ReadOnly default value

      Initialize()

      'open connection
        Try
            connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
            ' fill method for basic table, return dataset of rows
            dpClientEmailsSet = dataSet

            ' Initialize the parameter for the SQL Query before execution
            SetFillParameters(lastApptDate)
              AV8LastApp = DateTimeUtil.ResetTime(lastApptDate) 
              Me.orderString = GetOrderString(Me.Order, True)
              Me.reverseOrderString = GetOrderString(Me.Order, False) 
            ' startRow counts only rows that pass the date test, not raw records.
            executePrivate(startRow, maxRows)      
      Finally
             ' Close database resources
      Cleanup()
      End Try

      ' Return 0 because the number of rows that are affected are not known due to the fact
      ' that a Dataset may be composed of multiple tables.
      Return 0
   End Function
   
   
   ' method for return the total row numbers that match the SQL SELECT Statement
   Public Overridable Function GetRecordCount(ByVal lastApptDate As DateTime) As Integer Implements IdpClientEmailsDataAdapter.GetRecordCount
      ' Fill applies the date and the Filter, and releases the data store itself.
      Dim countSet As New dpClientEmailsDataSet()
      ' The count runs a full fill, including the per-row appointment lookups, so it matches what
      ' Fill returns; it also stores lastApptDate for the date-less overloads and replaces
      ' dpClientEmailsSet.
      Fill(countSet, lastApptDate)
      Return countSet.Email.Rows.Count
   End Function
   
   '
   ' Fill method for database table(s)
   '

   Public Overloads Overridable Function Fill(ByVal dataSet As DataSet) As Integer Implements IdpClientEmailsDataAdapter.Fill, System.Data.IDataAdapter.Fill
      ' TryCast gives Nothing for an untyped DataSet instead of throwing.
      dpClientEmailsSet = TryCast(dataSet, dpClientEmailsDataSet)

      If dpClientEmailsSet IsNot Nothing Then
         ' A typed dataset goes to the date-less overload, which needs a date stored by an earlier
         ' call.
         Return Fill(dpClientEmailsSet)
      End If
      ' fill method for basic table, return dataset of rows
      dpClientEmailsSet = New dpClientEmailsDataSet()

      ' An untyped dataset is filled through a new typed one and then merged, so the caller
      ' receives the Email table through Merge.
      Fill(dpClientEmailsSet)
      dataSet.Merge(dpClientEmailsSet)

      ' Return 0 because the number of rows that are affected are not known due to the fact
      ' that a Dataset may be composed of multiple tables.
      Return 0
   End Function

   Public Overloads Overridable Function FillPage(ByVal dataSet As DataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IdpClientEmailsDataAdapter.FillPage
      dpClientEmailsSet = TryCast(dataSet, dpClientEmailsDataSet)

      If dpClientEmailsSet IsNot Nothing Then
         Return FillPage(dpClientEmailsSet, startRow, maxRows)
      End If

      ' fill method for basic table, return dataset of rows
        dpClientEmailsSet = New dpClientEmailsDataSet()

      FillPage(dpClientEmailsSet, startRow, maxRows)

      dataSet.Merge(dpClientEmailsSet)

      ' Return 0 because the number of rows that are affected are not known due to the fact
      ' that a Dataset may be composed of multiple tables.
      Return 0
   End Function
   '
   ' Fill method for database table(s)
   '
   Public Overloads Overridable Function Fill(ByVal dataSet As dpClientEmailsDataSet) As Integer Implements IdpClientEmailsDataAdapter.Fill
      Dim lastApptDate As DateTime

      ' No earlier call on this instance has stored a date.
      If fillDataParameters Is Nothing Then
         Throw New ArgumentException()
      End If

      ' fill method for basic table, return dataset of rows

      ' get Parameters for fillString
        lastApptDate = DateTime.Parse(fillDataParameters(0).Value.ToString())

      ' The stored value is turned back into a DateTime by formatting it as text and parsing it
      ' with DateTime.Parse.
      Fill(dataSet, lastApptDate)

      ' Return 0 because the number of rows that are affected are not known due to the fact
      ' that a Dataset may be composed of multiple tables.
      Return 0
   End Function
   '
   ' FillPage method for database table(s)
   '

   Public Overloads Overridable Function FillPage(ByVal dataSet As dpClientEmailsDataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IdpClientEmailsDataAdapter.FillPage
      Dim lastApptDate As DateTime

      If fillDataParameters Is Nothing Then
         Throw New ArgumentException()
      End If

      ' getParameters for fillString
      lastApptDate = DateTime.Parse(fillDataParameters(0).Value.ToString())

      FillPage(dataSet, lastApptDate, startRow, maxRows)

        ' Return 0 because the number of rows that are affected are not known due to the fact
        ' that a Dataset may be composed of multiple tables.
        Return 0
    End Function

    ''' <summary>
    ''' Skips startRow passing rows, then adds up to maxRows passing rows; it closes the reader and
    ''' calls Cleanup itself, so a caller must open connDefault before calling it.
    ''' </summary>
    Public Sub executePrivate(ByVal startRow As Integer, ByVal maxRows As Integer)
        Dim rows As Integer

        ' No WHERE keyword is added here, so the filter text is placed as produced by
        ' QueryHelper.AddFilterString.
        m_WhereString = filterString + "  "
        ' Column 0 is EmailGUID, which the loops never read, so the client and email fields start
        ' at reader index 1.
        scmdbuf = "SELECT T1.[EmailGUID], T1.[ClientGUID], T2.[FirstName], T2.[LastName], T1.[EmailAddress], T1.[PrimaryEmail], T2.[MailingList], T2.[FriendlyClientID], T2.[PreferredName] FROM ([Email] T1 INNER JOIN [Client] T2 ON T2.[ClientGUID] = T1.[ClientGUID])" + m_WhereString + " " + orderString + "  "
        cmEmailSelect2 = connDefault.GetNewCommand(scmdbuf, False)
        cmEmailSelect2.ErrorMask = cmEmailSelect2.ErrorMask Or ErrorMask.ByPassNotFound

        EmailSelect2 = cmEmailSelect2.FetchData()
        ' The loops read fields before calling Read, treating the reader as already on the first
        ' record after FetchData. Example: startRow 2 over records A pass, B fail, C pass, D pass:
        ' A brings it to 1, B is skipped without counting, C brings it to 0, and filling starts at
        ' D.
        Do While cmEmailSelect2.HasMoreRows AndAlso (startRow > 0)
            m_ClientGUID = dsDefault.Db.GetGuidNE(EmailSelect2, 1, m__ClientGUIDIsNull)
            m_FirstName = dsDefault.Db.GetString(EmailSelect2, 2, m__FirstNameIsNull).TrimEnd(" "c)
            m_LastName = dsDefault.Db.GetString(EmailSelect2, 3, m__LastNameIsNull).TrimEnd(" "c)
            m_EmailAddress = dsDefault.Db.GetStringNE(EmailSelect2, 4, m__EmailAddressIsNull)
            m_PrimaryEmail = dsDefault.Db.GetBoolean(EmailSelect2, 5, m__PrimaryEmailIsNull)
            m_MailingList = dsDefault.Db.GetBoolean(EmailSelect2, 6, m__MailingListIsNull)
            m_FriendlyClientID = dsDefault.Db.GetString(EmailSelect2, 7, m__FriendlyClientIDIsNull)
            m_PreferredName = dsDefault.Db.GetString(EmailSelect2, 8, m__PreferredNameIsNull)
            ' The client's values are fetched again by GUID; if a row is found they replace the
            ' joined values, otherwise the joined values stay.
            scmdbuf = "SELECT [PreferredName], [FriendlyClientID], [MailingList], [LastName], [FirstName] FROM [Client] WHERE [ClientGUID] = @ClientGUID  "
            cmClientSelect1 = connDefault.GetNewCommand(scmdbuf, False)
            If cmClientSelect1.IDbCommand.Parameters.Count = 0 Then
                cmClientSelect1.IDbCommand.Parameters.Add(New SqlParameter("@ClientGUID", SqlDbType.UniqueIdentifier))
            End If
            cmClientSelect1.SetParameterGuid(0, m_ClientGUID)
            cmClientSelect1.ErrorMask = cmClientSelect1.ErrorMask Or ErrorMask.ByPassNotFound
            ClientSelect1 = cmClientSelect1.FetchData()
            If cmClientSelect1.HasMoreRows Then
                m_PreferredName = dsDefault.Db.GetString(ClientSelect1, 0, m__PreferredNameIsNull)
                m_FriendlyClientID = dsDefault.Db.GetString(ClientSelect1, 1, m__FriendlyClientIDIsNull)
                m_MailingList = dsDefault.Db.GetBoolean(ClientSelect1, 2, m__MailingListIsNull)
                m_LastName = dsDefault.Db.GetString(ClientSelect1, 3, m__LastNameIsNull).TrimEnd(" "c)
                m_FirstName = dsDefault.Db.GetString(ClientSelect1, 4, m__FirstNameIsNull).TrimEnd(" "c)
            End If
            ClientSelect1.Close()
            ' The lookup runs even for skipped records because the date test decides whether a
            ' record counts toward startRow.
            m_LastAppointmentDate = GetLastAppointmentDate0(m_ClientGUID)
            ' An empty Then branch keeps the record when no cutoff is set; otherwise a latest
            ' appointment earlier than the cutoff jumps past the decrement.
            If fillDataParameters(0).Value Is Nothing OrElse AV8LastApp = #12:00:00 AM# Then
            ElseIf m_LastAppointmentDate < AV8LastApp Then
                GoTo EndDo_
            End If
            startRow = startRow - 1
EndDo_:
            cmEmailSelect2.HasMoreRows = EmailSelect2.Read()
        Loop
        ' Counter of rows added to the dataset, compared with maxRows.
        rows = 0    '// Last row skipped in record set //
        ' A maxRows of 0 adds nothing, and a negative startRow skips nothing because the first
        ' loop needs startRow > 0.
        Do While cmEmailSelect2.HasMoreRows AndAlso rows <> maxRows
            m_ClientGUID = dsDefault.Db.GetGuidNE(EmailSelect2, 1, m__ClientGUIDIsNull)
            m_FirstName = dsDefault.Db.GetString(EmailSelect2, 2, m__FirstNameIsNull).TrimEnd(" "c)
            m_LastName = dsDefault.Db.GetString(EmailSelect2, 3, m__LastNameIsNull).TrimEnd(" "c)
            m_EmailAddress = dsDefault.Db.GetStringNE(EmailSelect2, 4, m__EmailAddressIsNull)
            m_PrimaryEmail = dsDefault.Db.GetBoolean(EmailSelect2, 5, m__PrimaryEmailIsNull)
            m_MailingList = dsDefault.Db.GetBoolean(EmailSelect2, 6, m__MailingListIsNull)
            m_FriendlyClientID = dsDefault.Db.GetString(EmailSelect2, 7, m__FriendlyClientIDIsNull)
            m_PreferredName = dsDefault.Db.GetString(EmailSelect2, 8, m__PreferredNameIsNull)

            m_FirstName = dsDefault.Db.GetString(EmailSelect2, 2, m__FirstNameIsNull).TrimEnd(" "c)
            m_LastName = dsDefault.Db.GetString(EmailSelect2, 3, m__LastNameIsNull).TrimEnd(" "c)
            m_MailingList = dsDefault.Db.GetBoolean(EmailSelect2, 6, m__MailingListIsNull)
            m_FriendlyClientID = dsDefault.Db.GetString(EmailSelect2, 7, m__FriendlyClientIDIsNull)
            m_PreferredName = dsDefault.Db.GetString(EmailSelect2, 8, m__PreferredNameIsNull)
            m_LastAppointmentDate = GetLastAppointmentDate0(m_ClientGUID)
            ' The same test as in the skip loop, so paging and filling select the same records.
            If fillDataParameters(0).Value Is Nothing OrElse AV8LastApp = #12:00:00 AM# Then
            ElseIf m_LastAppointmentDate < AV8LastApp Then
                GoTo EndDo_1
            End If
            rowEmail = dpClientEmailsSet.Email.NewEmailRow()
            ' IIf evaluates both arms; the cast to Object lets a Guid, String or Boolean share a
            ' type with DBNull.
            rowEmail("ClientGUID") = IIf(m__ClientGUIDIsNull, Convert.DBNull, CType(m_ClientGUID, Object))
            rowEmail("FirstName") = IIf(m__FirstNameIsNull, Convert.DBNull, CType(m_FirstName, Object))
            rowEmail("LastName") = IIf(m__LastNameIsNull, Convert.DBNull, CType(m_LastName, Object))
            rowEmail("EmailAddress") = IIf(m__EmailAddressIsNull, Convert.DBNull, CType(m_EmailAddress, Object))
            rowEmail("PrimaryEmail") = IIf(m__PrimaryEmailIsNull, Convert.DBNull, CType(m_PrimaryEmail, Object))
            ' Set through the typed property on every row, so clients with no appointments get
            ' DateTime.MinValue.
            rowEmail.LastAppointmentDate = m_LastAppointmentDate
            rowEmail("MailingList") = IIf(m__MailingListIsNull, Convert.DBNull, CType(m_MailingList, Object))
            rowEmail("FriendlyClientID") = IIf(m__FriendlyClientIDIsNull, Convert.DBNull, CType(m_FriendlyClientID, Object))
            rowEmail("PreferredName") = IIf(m__PreferredNameIsNull, Convert.DBNull, CType(m_PreferredName, Object))
            AddRowEmail()
            rows = rows + 1
EndDo_1:
            ' Read runs on both paths, including rejected records, so the loop always advances.
            cmEmailSelect2.HasMoreRows = EmailSelect2.Read()
        Loop
        EmailSelect2.Close()
        'Close database resources
        Cleanup()
    End Sub

    ''' <summary>
    ''' Runs a MAX query per client on connDefault and returns DateTime.MinValue when no date is
    ''' found.
    ''' </summary>
    Protected Function GetLastAppointmentDate0(ByVal clientGUID As Guid) As DateTime
        X38Appoint = #12:00:00 AM#
        cmAppointmentsSelect1 = connDefault.GetNewCommand("SELECT MAX([AppointmentDate]) FROM [Appointments] WHERE [ClientGUID] = @ClientGUID ", False)
        If cmAppointmentsSelect1.IDbCommand.Parameters.Count = 0 Then
            cmAppointmentsSelect1.IDbCommand.Parameters.Add(New SqlParameter("@ClientGUID", SqlDbType.UniqueIdentifier))
        End If
        cmAppointmentsSelect1.SetParameterGuid(0, clientGUID)
        cmAppointmentsSelect1.ErrorMask = cmAppointmentsSelect1.ErrorMask Or ErrorMask.ByPassNotFound
        AppointmentsSelect1 = cmAppointmentsSelect1.FetchData()
        If cmAppointmentsSelect1.HasMoreRows Then
            ' MAX returns NULL when the client has no appointments; the result is then MinValue,
            ' which is earlier than any set cutoff, so such clients are excluded whenever a cutoff
            ' is given.
            If AppointmentsSelect1.IsDBNull(0) Then
                X38Appoint = #12:00:00 AM#
            Else
                X38Appoint = AppointmentsSelect1.GetDateTime(0)
            End If
        End If
        AppointmentsSelect1.Close()
        Return X38Appoint
    End Function

    ''' <summary>
    ''' Called at the end of executePrivate and again in the Finally block of each date-taking Fill
    ''' and FillPage.
    ''' </summary>
    Protected Sub Cleanup()
        dsDefault.Dispose()
    End Sub

   Private Sub AddRowEmail()
      dpClientEmailsSet.Email.AddEmailRow(rowEmail)
      ' Marks the row Unchanged, so the filled dataset has no pending changes.
      rowEmail.AcceptChanges()
   End Sub

   ' manage Filtering (Where Clause) we add the unknown object to be able to compose the 
   ' where clause depending of the user filtering 
   Overloads Property Filter() As String Implements IdpClientEmailsDataAdapter.Filter
      Get
         Return filterCondition
      End Get
      Set(ByVal Value As String)
         filterCondition = Value

         ' The raw text is kept for the getter, and the converted form is what executePrivate
         ' places in the SQL.
         filterString = QueryHelper.AddFilterString(filterCondition)
      End Set
    End Property

   Private Sub Init_order_Email()
      ' A new empty list replaces any existing order.
      Me.Order = New Global.System.Collections.ArrayList()

   End Sub


   Public Shared Function GetAttributeName(ByVal attribute As Attribute) As String
      ' An Attribute value outside 0 to 7 throws IndexOutOfRangeException.
      Return attributeNames(CInt(attribute))
   End Function

   Private Sub Initialize()


      resourceManager = Deklarit.Utils.ResourceManager.Instance
      resourceManagerTables = New System.Resources.ResourceManager("Tables", System.Reflection.Assembly.GetExecutingAssembly())

        AV8LastApp = #12:00:00 AM#
        scmdbuf = ""
        m_WhereString = ""
        m_RecordCount = 0
        m__ClientGUIDIsNull = False
        m_ClientGUID = System.Guid.Empty
        m__FirstNameIsNull = False
        m_FirstName = ""
        m__LastNameIsNull = False
        m_LastName = ""
        m__EmailAddressIsNull = False
        m_EmailAddress = ""
        m__PrimaryEmailIsNull = False
        m_PrimaryEmail = False
        m__MailingListIsNull = False
        m_MailingList = False
        m__FriendlyClientIDIsNull = False
        m_FriendlyClientID = ""
        m__PreferredNameIsNull = False
        m_PreferredName = ""
        m_LastAppointmentDate = #12:00:00 AM#
        X38Appoint = #12:00:00 AM#

      ' Without an explicit transaction, the one stored in the thread's named data slot is used,
      ' which may also be Nothing.
      If Transaction Is Nothing Then 
         Transaction = ( CType(Thread.GetData(Thread.GetNamedDataSlot(DeklaritTransaction.TransactionSlotName)), IDbTransaction))
      End If
   End Sub

   Public Class OrderAttribute
         Public OrderAttributeName as Attribute
      Public OrderAttributeAscending As Boolean
      Public OrderAttributeString as String
      Public Sub New(ByVal orderAttributeName As Attribute, ByVal orderAttributeAscending As Boolean)
            me.OrderAttributeName = orderAttributeName
         Me.OrderAttributeAscending = orderAttributeAscending
            ' The column text is resolved once here, so later changes to OrderAttributeName do not
            ' change OrderAttributeString.
            me.OrderAttributeString = attributeNames(CInt(Me.OrderAttributeName))
      End Sub

      Public Sub New(ByVal orderAttributeName As Attribute)
         me.OrderAttributeName = orderAttributeName
         Me.OrderAttributeAscending = True
            me.OrderAttributeString = attributeNames(CInt(Me.OrderAttributeName))
      End Sub
   End Class

   ''' <summary>
   ''' Values are indexes into attributeNames; any new member needs an entry at the same position
   ''' there.
   ''' </summary>
   Public Enum Attribute
      ClientGUID = 0
      FirstName = 1
      LastName = 2
      EmailAddress = 3
      PrimaryEmail = 4
      MailingList = 5
      FriendlyClientID = 6
      PreferredName = 7
   End Enum

 End Class

End Namespace
