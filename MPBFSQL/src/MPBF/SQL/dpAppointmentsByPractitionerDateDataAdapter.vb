' Loads the appointments of one practitioner on one date, inner-joined with their client records,
' into the Appointments table of a dpAppointmentsByPractitionerDateDataSet. Every Fill and
' FillPage overload ends in the overload that takes the practitioner ID and the date. That
' overload resets state in Initialize, stores the arguments in the shared fill parameters,
' rebuilds the ORDER BY text from Order, and hands off to executePrivate. executePrivate picks a
' full, TOP or ROW_NUMBER query and copies each fetched row into the dataset. GetRecordCount runs
' a COUNT(*) over the same join and WHERE text, and Update is unsupported.
Imports System.Data.Common
Imports System.Globalization
Imports System.Reflection
Imports System.Resources
Imports System.Runtime.CompilerServices
Imports System.Text
Imports System.Threading
Imports Deklarit.Data
Imports Deklarit
Imports Deklarit.Utils
Imports vellaLix.MPBF


Namespace MPBF.SQL
''' <summary>
''' Read-only IDataAdapter: it fills the dataset but cannot write changes back.
''' </summary>
Public Class dpAppointmentsByPractitionerDateDataAdapter
    Implements IDataAdapter
    Implements IdpAppointmentsByPractitionerDateDataAdapter
    ''' <summary>
    ''' The dataset being filled, set at the start of each fill so executePrivate and
    ''' AddRowAppointments write into the caller's dataset.
    ''' </summary>
    Private dpAppointmentsByPractitionerDateSet As dpAppointmentsByPractitionerDateDataSet
    Private daCurrentTransaction As IDbTransaction
    ''' <summary>
    ''' filterCondition keeps the text given to Filter, and filterString keeps the helper's rewrite
    ''' that is spliced into the SQL.
    ''' </summary>
    Private filterCondition As String
    Private filterString As String
    Private filterStringCond As String
    ''' <summary>
    ''' orderString is used by every query, and reverseOrderString is rebuilt next to it with each
    ''' ascending flag inverted.
    ''' </summary>
    Private orderString As String
    Private reverseOrderString As String
    Private orderArray As ArrayList
    ''' <summary>
    ''' Created once by GetFillParameters and then reused, so the parameterless Fill overloads read
    ''' back whatever SetFillParameters or a caller last stored here.
    ''' </summary>
    Private fillDataParameters As DbParameter()

    ''' <summary>
    ''' Each member's ordinal indexes attributeNames, so the order here must match that array entry
    ''' for entry.
    ''' </summary>
    Enum Attribute
        AppointmentGUID
        ClientGUID
        AppointmentStartTime
        PractitionerID
        AppointmentDate
        FriendlyClientID
        PreferredName
    End Enum

    ''' <summary>
    ''' One ORDER BY term: the column plus its direction, with the SQL column text resolved once at
    ''' construction.
    ''' </summary>
    Public Class OrderAttribute

        Public OrderAttributeName As Attribute
        Public OrderAttributeAscending As Boolean
        Public OrderAttributeString As String

        Public Sub New(ByVal orderAttributeName As Attribute, ByVal orderAttributeAscending As Boolean)
            Me.OrderAttributeName = orderAttributeName
            Me.OrderAttributeAscending = orderAttributeAscending
            ' Looks up the aliased column, for example Attribute.PractitionerID (ordinal 3) gives
            ' "TM1.[PractitionerID]".
            OrderAttributeString = attributeNames(Me.OrderAttributeName)
        End Sub

        Public Sub New(ByVal orderAttributeName As Attribute)
            Me.OrderAttributeName = orderAttributeName
            Me.OrderAttributeAscending = True
            OrderAttributeString = attributeNames(Me.OrderAttributeName)
        End Sub
    End Class

    ''' <summary>
    ''' The row being built for the current reader record, before AddRowAppointments adds it.
    ''' </summary>
    Private rowAppointments As dpAppointmentsByPractitionerDateDataSet.AppointmentsRow
    ''' <summary>
    ''' AV8Practit and AV9Appoint are the values bound to the fill query, set by the parameterised
    ''' Fill and FillPage.
    ''' </summary>
    Private AV8Practit As Int32
    Private m_RecordCount As Int32
    Dim m_PractitionerID As Int32
    Private scmdbuf As String
    Private m_WhereString As String
    Private sWhereSep As String
    Private m_AppointmentStartTime As DateTime
    Private AV9Appoint As DateTime
    Private m_AppointmentDate As DateTime
    ''' <summary>
    ''' Each IsNull flag is written by the Db getter for its column and decides whether the row gets
    ''' DBNull or the read value.
    ''' </summary>
    Private m__AppointmentGUIDIsNull As Boolean
    Private m__ClientGUIDIsNull As Boolean
    Private m__AppointmentStartTimeIsNull As Boolean
    Private m__PractitionerIDIsNull As Boolean
    Private m__AppointmentDateIsNull As Boolean
    Private m__FriendlyClientIDIsNull As Boolean
    Private m__PreferredNameIsNull As Boolean
    Private m__LastNameIsNull As Boolean
    Private m__FirstNameIsNull As Boolean
    Dim m_FriendlyClientID As String
    Dim m_PreferredName As String
    Dim m_LastName As String
    Dim m_FirstName As String
    Dim m_ClientFirstLastName As String
    Dim m_AppointmentGUID As Guid
    Dim m_ClientGUID As Guid
    ''' <summary>
    ''' Created only in the constructor and disposed by Cleanup after each fill or count.
    ''' </summary>
    Private dsDefault As DataStore
    Private resourceManager As System.Resources.ResourceManager
    Private resourceManagerTables As System.Resources.ResourceManager
    Private connDefault As ReadWriteConnection
    Private cmAppointmentsSelect1 As ReadWriteCommand
    Private AppointmentsSelect1 As IDataReader
    Private cmAppointmentsSelect2 As ReadWriteCommand
    Private AppointmentsSelect2 As IDataReader

    ''' <summary>
    ''' TM1 aliases Appointments and T2 aliases Client, matching the FROM clauses built below, so
    ''' these names drop straight into ORDER BY.
    ''' </summary>
    Private Shared attributeNames As String() = {"TM1.[AppointmentGUID]", "TM1.[ClientGUID]", "TM1.[AppointmentStartTime]", "TM1.[PractitionerID]", "TM1.[AppointmentDate]", "T2.[FriendlyClientID]", "T2.[PreferredName]"}

    ''' <summary>
    ''' Binds to SQL Server through the configured connection string and the named thread slot that
    ''' may hold an ambient transaction. The default order is practitioner ascending.
    ''' </summary>
    Public Sub New()
        Me.dsDefault = _
            New DataStore(New Deklarit.Data.SqlServer2005Handler, "System.Data.SqlClient", Configuration.ConnectionString, _
                DeklaritTransaction.TransactionSlotName)
        Init_order_Appointments()
        ' Both strings are rebuilt on every fill, so replacing Order after construction still
        ' takes effect.
        Me.orderString = Me.GetOrderString(Me.Order, True)
        Me.reverseOrderString = Me.GetOrderString(Me.Order, False)
    End Sub
    Public Property Transaction() As IDbTransaction
        Get
            Dim transactionReturnValue As IDbTransaction
            transactionReturnValue = Me.daCurrentTransaction
            Return transactionReturnValue
        End Get
        Set(ByVal Value As IDbTransaction)
            Me.daCurrentTransaction = Value
        End Set
    End Property
    Public Property Order() As ArrayList
        Get
            Dim OrderReturnValue As ArrayList
            OrderReturnValue = Me.orderArray
            Return OrderReturnValue
        End Get
        Set(ByVal Value As ArrayList)
            Me.orderArray = Value
        End Set
    End Property

    ''' <summary>
    ''' Builds the ORDER BY clause from the list. A term whose ascending flag equals AscendingOrder
    ''' is emitted plain, and any other term gets DESC. For [PractitionerID ascending] it returns "
    ''' ORDER BY  TM1.[PractitionerID]" with True and the same plus " DESC" with False. An empty
    ''' list gives "".
    ''' </summary>
    Public Shared Function GetOrderString(ByVal ListOrder As ArrayList, ByVal AscendingOrder As Boolean) As String
        Dim orderAttributeItem As OrderAttribute
        Dim sOrderByProp As String = ""
        Dim sOrderBySep As String = ""
        If ListOrder.Count > 0 Then
            sOrderBySep = " ORDER BY "
        End If
        For Each orderAttributeItem In ListOrder
            If orderAttributeItem.OrderAttributeAscending = AscendingOrder Then
                sOrderByProp &= (sOrderBySep + " " + orderAttributeItem.OrderAttributeString)
            Else
                sOrderByProp &= (sOrderBySep + " " + orderAttributeItem.OrderAttributeString + " DESC")
            End If
            ' After the first term the separator becomes a comma, so two terms read " ORDER BY  a,
            ' b".
            sOrderBySep = ", "
        Next
        GetOrderString = sOrderByProp
    End Function

    ''' <summary>
    ''' The setter ignores its value, so this always reports Passthrough.
    ''' </summary>
    Public Property MissingMappingAction() As System.Data.MissingMappingAction Implements IDataAdapter.MissingMappingAction
        Get
            Return System.Data.MissingMappingAction.Passthrough
        End Get
        Set(ByVal Value As System.Data.MissingMappingAction)
        End Set
    End Property

    ''' <summary>
    ''' The setter ignores its value, so this always reports Ignore.
    ''' </summary>
    Public Property MissingSchemaAction() As System.Data.MissingSchemaAction Implements IDataAdapter.MissingSchemaAction
        Get
            Return System.Data.MissingSchemaAction.Ignore
        End Get
        Set(ByVal Value As System.Data.MissingSchemaAction)
        End Set
    End Property

    ''' <summary>
    ''' Each call returns a new, empty collection, so mappings added to it are not kept.
    ''' </summary>
    Public ReadOnly Property TableMappings() As ITableMappingCollection Implements IDataAdapter.TableMappings
        Get
            Dim tableMappingsReturnValue As ITableMappingCollection
            Dim tableMappingCollection As DataTableMappingCollection = New DataTableMappingCollection()
            tableMappingsReturnValue = tableMappingCollection
            Return tableMappingsReturnValue
        End Get
    End Property

    ''' <summary>
    ''' Does not query the database and ignores schemaType; it returns an array copy of the tables
    ''' the dataset already has.
    ''' </summary>
    Public Overridable Function FillSchema(ByVal dataSet As DataSet, ByVal schemaType As SchemaType) As DataTable() Implements IDataAdapter.FillSchema
        Dim dataTables As DataTable() = New DataTable(dataSet.Tables.Count - 1) {}
        dataSet.Tables.CopyTo(dataTables, 0)
        Return dataTables
    End Function

    ''' <summary>
    ''' Rows loaded here are accepted on add and cannot be saved through this adapter.
    ''' </summary>
    Public Overridable Function Update(ByVal dataSet As DataSet) As Integer Implements IDataAdapter.Update
        Throw New InvalidOperationException()
    End Function

    ''' <summary>
    ''' For a typed dataset the call goes to the typed overload, which uses the stored fill
    ''' parameters. Any other DataSet receives a fresh typed dataset merged into it, and the result
    ''' is 0 rather than a row count.
    ''' </summary>
    Public Overridable Function Fill(ByVal dataSet As DataSet) As Integer Implements IDataAdapter.Fill, IdpAppointmentsByPractitionerDateDataAdapter.Fill
        Me.dpAppointmentsByPractitionerDateSet = TryCast(dataSet, dpAppointmentsByPractitionerDateDataSet)
        If (Not (Me.dpAppointmentsByPractitionerDateSet) Is Nothing) Then
            ' The argument is the typed field, so overload resolution picks the typed Fill rather
            ' than calling this method again.
            Return Fill(Me.dpAppointmentsByPractitionerDateSet)
        Else
            Me.dpAppointmentsByPractitionerDateSet = New dpAppointmentsByPractitionerDateDataSet()
            Fill(Me.dpAppointmentsByPractitionerDateSet)
            dataSet.Merge(Me.dpAppointmentsByPractitionerDateSet)
            Return 0
        End If
    End Function
    ''' <summary>
    ''' Paging counterpart of the untyped Fill, with the same typed-or-merge split.
    ''' </summary>
    Public Overridable Function FillPage(ByVal dataSet As DataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IdpAppointmentsByPractitionerDateDataAdapter.FillPage
        Me.dpAppointmentsByPractitionerDateSet = TryCast(dataSet, dpAppointmentsByPractitionerDateDataSet)
        If (Not (Me.dpAppointmentsByPractitionerDateSet) Is Nothing) Then
            Return FillPage(Me.dpAppointmentsByPractitionerDateSet, startRow, maxRows)
        Else
            Me.dpAppointmentsByPractitionerDateSet = New dpAppointmentsByPractitionerDateDataSet()
            FillPage(Me.dpAppointmentsByPractitionerDateSet, startRow, maxRows)
            dataSet.Merge(Me.dpAppointmentsByPractitionerDateSet)
            Return 0
        End If
    End Function
    ''' <summary>
    ''' Lazily creates the two SqlClient parameters, with no values set, and caches them. Callers
    ''' can set their Value before using the parameterless Fill or FillPage.
    ''' </summary>
    Public Overridable Function GetFillParameters() As IDataParameter() Implements IDataAdapter.GetFillParameters
        If ((Me.fillDataParameters Is Nothing) _
                    = True) Then
            Dim dbFactory As DbProviderFactory = DbProviderFactories.GetFactory("System.Data.SqlClient")
            Dim practitionerIDParam As DbParameter = dbFactory.CreateParameter
            practitionerIDParam.ParameterName = "PractitionerID"
            practitionerIDParam.DbType = DbType.Int32
            Dim appointmentDateParam As DbParameter = dbFactory.CreateParameter
            appointmentDateParam.ParameterName = "AppointmentDate"
            appointmentDateParam.DbType = DbType.Date
            ' Index 0 is the practitioner ID and index 1 is the date, and the parameterless
            ' overloads read them back in that order.
            Me.fillDataParameters = New DbParameter(1) {practitionerIDParam, appointmentDateParam}
        End If
        Return Me.fillDataParameters
    End Function
    ''' <summary>
    ''' Creates the parameter array first when needed, then records the arguments so later
    ''' parameterless fills repeat this query.
    ''' </summary>
    Private Sub SetFillParameters(ByVal practitionerID As Int32, ByVal appointmentDate As DateTime)
        If ((Me.fillDataParameters Is Nothing) _
                    = True) Then
            GetFillParameters()
        End If
        fillDataParameters(0).Value = practitionerID
        fillDataParameters(1).Value = appointmentDate
    End Sub
    ''' <summary>
    ''' Loads every matching row (startRow 0, maxRows -1) into the given dataset and returns 0
    ''' whatever the row count.
    ''' </summary>
    Public Overridable Function Fill(ByVal dataSet As dpAppointmentsByPractitionerDateDataSet, ByVal practitionerID As Int32, ByVal appointmentDate As DateTime) As Integer Implements IdpAppointmentsByPractitionerDateDataAdapter.Fill
        ' Resets the per-row state and picks up the thread-slot transaction before the connection
        ' is requested with it.
        Initialize()
        Try
            Me.connDefault = Me.dsDefault.GetReadWriteConnection(Me.daCurrentTransaction)
            Me.dpAppointmentsByPractitionerDateSet = dataSet
            SetFillParameters(practitionerID, appointmentDate)
            Me.AV8Practit = practitionerID
            ' The bound date is the one passed through DateTimeUtil.ResetTime, while the fill
            ' parameters keep the value exactly as given.
            Me.AV9Appoint = DateTimeUtil.ResetTime(appointmentDate)
            Me.orderString = Me.GetOrderString(Me.Order, True)
            Me.reverseOrderString = Me.GetOrderString(Me.Order, False)
            executePrivate(0, -1)
        Finally
            Cleanup()
        End Try
        Return 0
    End Function

    ''' <summary>
    ''' Same as the full Fill, except executePrivate limits the result to rows startRow+1 through
    ''' startRow+maxRows of the ordered set.
    ''' </summary>
    Public Overridable Function FillPage(ByVal dataSet As dpAppointmentsByPractitionerDateDataSet, ByVal practitionerID As Int32, ByVal appointmentDate As DateTime, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IdpAppointmentsByPractitionerDateDataAdapter.FillPage
        Initialize()
        Try
            Me.connDefault = Me.dsDefault.GetReadWriteConnection(Me.daCurrentTransaction)
            Me.dpAppointmentsByPractitionerDateSet = dataSet
            SetFillParameters(practitionerID, appointmentDate)
            Me.AV8Practit = practitionerID
            Me.AV9Appoint = DateTimeUtil.ResetTime(appointmentDate)
            Me.orderString = Me.GetOrderString(Me.Order, True)
            Me.reverseOrderString = Me.GetOrderString(Me.Order, False)
            executePrivate(startRow, maxRows)
        Finally
            Cleanup()
        End Try
        Return 0
    End Function

    ''' <summary>
    ''' Stores the arguments as fill parameters too, so a later parameterless Fill uses the same
    ''' practitioner and date.
    ''' </summary>
    Public Overridable Function GetRecordCount(ByVal practitionerID As Int32, ByVal appointmentDate As DateTime) As Integer Implements IdpAppointmentsByPractitionerDateDataAdapter.GetRecordCount
        Dim l_recordcount As Integer
        Try
            SetFillParameters(practitionerID, appointmentDate)
            l_recordcount = GetInternalRecordCount(practitionerID, appointmentDate)
        Finally
            Cleanup()
        End Try
        Return l_recordCount
    End Function

    ''' <summary>
    ''' Counts the rows the fill would return, including the current Filter. It binds
    ''' appointmentDate as given, and a NULL count is reported as 0.
    ''' </summary>
    Private Function GetInternalRecordCount(ByVal practitionerID As Int32, ByVal appointmentDate As DateTime) As Integer
        Me.connDefault = Me.dsDefault.GetReadWriteConnection(Me.daCurrentTransaction)
        ' The count uses the fill's TM1 and T2 aliases, so Filter fits it. Order strings are not
        ' appended here; a count needs no ORDER BY.
        Dim sWhereToApply As String = " WHERE " & Me.filterString & "  (TM1.[PractitionerID] = @PractitionerID) AND (TM1.[AppointmentDate] = @AppointmentDate)"
        scmdbuf = "SELECT COUNT(*) FROM ([Appointments] TM1 INNER JOIN [Client] T2 ON T2.[ClientGUID] = TM1.[ClientGUID])" & sWhereToApply & "  "
        cmAppointmentsSelect1 = connDefault.GetCommand(scmdbuf, False)
        ' Adds the two positional parameters only when the command has none, so a command that
        ' already carries them does not get duplicates.
        If cmAppointmentsSelect1.IDbCommand.Parameters.Count = 0 Then
            cmAppointmentsSelect1.IDbCommand.Parameters.Add(Me.dsDefault.GetDbParameter("@PractitionerID", DbType.Int32))
            cmAppointmentsSelect1.IDbCommand.Parameters.Add(Me.dsDefault.GetDbParameter("@AppointmentDate", DbType.Date))
        End If
        cmAppointmentsSelect1.SetParameter(0, practitionerID)
        cmAppointmentsSelect1.SetParameterDateObject(1, appointmentDate)
        cmAppointmentsSelect1.ErrorMask = cmAppointmentsSelect1.ErrorMask Or ErrorMask.DoNotThrow
        AppointmentsSelect1 = cmAppointmentsSelect1.FetchData()

        If AppointmentsSelect1.IsDBNull(0) Then
            m_RecordCount = 0
        Else
            m_RecordCount = AppointmentsSelect1.GetInt32(0)
        End If

        AppointmentsSelect1.Close()
        Return m_RecordCount
    End Function
    ''' <summary>
    ''' Re-runs the last stored practitioner and date. Without stored parameters it throws
    ''' ArgumentException.
    ''' </summary>
    Public Overridable Function Fill(ByVal dataSet As dpAppointmentsByPractitionerDateDataSet) As Integer Implements IdpAppointmentsByPractitionerDateDataAdapter.Fill
        If (Not (fillDataParameters) Is Nothing) Then
            ' The values round-trip through text in the current culture: ToString, then
            ' Int32.Parse and DateTime.Parse.
            Fill(dataSet, System.Int32.Parse(fillDataParameters(0).Value.ToString), System.DateTime.Parse(fillDataParameters(1).Value.ToString))
        Else
            Throw New ArgumentException
        End If
        ' The actual return value is not used here and need to be set to 0
        Return 0
    End Function
    ''' <summary>
    ''' Paging version of the parameterless Fill, with the same reliance on stored parameters.
    ''' </summary>
    Public Overridable Function FillPage(ByVal dataSet As dpAppointmentsByPractitionerDateDataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IdpAppointmentsByPractitionerDateDataAdapter.FillPage
        If (Not (fillDataParameters) Is Nothing) Then
            FillPage(dataSet, System.Int32.Parse(fillDataParameters(0).Value.ToString), System.DateTime.Parse(fillDataParameters(1).Value.ToString), startRow, maxRows)
        Else
            Throw New ArgumentException
        End If
        ' The actual return value is not used here and need to be set to 0
        Return 0
    End Function
    ''' <summary>
    ''' Builds and runs the select, then copies rows into the dataset. maxRows below 0 means no
    ''' limit. Any Filter text is put right after WHERE, ahead of the fixed practitioner and date
    ''' predicates.
    ''' </summary>
    Sub executePrivate(ByVal startRow As Integer, ByVal maxRows As Integer)
        Me.m_WhereString = (" WHERE " & (Me.filterString & "  (TM1.[PractitionerID] = @PractitionerID) AND (TM1.[AppointmentDate] = @AppointmentDate)"))
        If (maxRows >= 0) Then
            ' For the first page, TOP limits the rows. For example, startRow 0 and maxRows 10
            ' gives "SELECT TOP 10 ... ORDER BY ...".
            If (startRow = 0) Then
                Me.scmdbuf = ("SELECT TOP " _
                            & (maxRows.ToString & "  TM1.[AppointmentGUID], TM1.[ClientGUID], TM1.[AppointmentStartTime], TM1.[PractitionerID], TM1.[AppointmentDate], T2.[FriendlyClientID], T2.[PreferredName], T2.[LastName], T2.[FirstName]  FROM ([Appointments] TM1 INNER JOIN [Client] T2 ON T2.[ClientGUID] = TM1.[ClientGUID])" _
                            & (Me.m_WhereString _
                            & ("" _
                            & (orderString & "")))))
            Else
                If (String.Compare(Me.m_WhereString.TrimEnd(" "c), "".TrimEnd(" "c), False, CultureInfo.CurrentCulture) = 0) Then
                    Me.sWhereSep = " WHERE "
                Else
                    Me.sWhereSep = " AND "
                End If
                ' For later pages, rows are numbered over the ordering and a range is kept. With
                ' startRow 20 and maxRows 10 the outer WHERE is "DK_PAGENUM BETWEEN 21 AND 30".
                ' OVER needs ORDER BY, so Order must hold at least one term here.
                Me.scmdbuf = (" SELECT * FROM ( SELECT  TM1.[AppointmentGUID], TM1.[ClientGUID], TM1.[AppointmentStartTime], TM1.[PractitionerID], TM1.[AppointmentDate], T2.[FriendlyClientID], T2.[PreferredName], T2.[LastName], T2.[FirstName], ROW_NUMBER() OVER " _
                            & (" ( " _
                            & (orderString _
                            & (" ) AS DK_PAGENUM  " _
                            & (" FROM ([Appointments] TM1 INNER JOIN [Client] T2 ON T2.[ClientGUID] = TM1.[ClientGUID]) " _
                            & (Me.m_WhereString _
                            & (" ) AS DK_PAGE WHERE DK_PAGENUM BETWEEN " _
                            & ((startRow + 1).ToString & (" AND " _
                            & ((startRow + maxRows).ToString))))))))))
            End If
        Else
            ' Without a limit, the plain select returns every matching row in Order's sequence.
            Me.scmdbuf = ("SELECT TM1.[AppointmentGUID], TM1.[ClientGUID], TM1.[AppointmentStartTime], TM1.[PractitionerID], TM1.[AppointmentDate], T2.[FriendlyClientID], T2.[PreferredName], T2.[LastName], T2.[FirstName] FROM ([Appointments] TM1 INNER JOIN [Client] T2 ON T2.[ClientGUID] = TM1.[ClientGUID])" _
                        & (Me.m_WhereString _
                        & ("" _
                        & (orderString _
                        & " "))))
        End If
        cmAppointmentsSelect2 = connDefault.GetCommand(scmdbuf, False)
        If (cmAppointmentsSelect2.IDbCommand.Parameters.Count = 0) Then
            cmAppointmentsSelect2.IDbCommand.Parameters.Add(Me.dsDefault.GetDbParameter("@PractitionerID", System.Data.DbType.Int32))
            cmAppointmentsSelect2.IDbCommand.Parameters.Add(Me.dsDefault.GetDbParameter("@AppointmentDate", System.Data.DbType.Date))
        End If
        cmAppointmentsSelect2.SetParameter(0, Me.AV8Practit)
        cmAppointmentsSelect2.SetParameterDateObject(1, Me.AV9Appoint)
        cmAppointmentsSelect2.ErrorMask = (cmAppointmentsSelect2.ErrorMask Or ErrorMask.DoNotThrow)
        AppointmentsSelect2 = cmAppointmentsSelect2.FetchData
        Dim l_nRowCount As Integer = 0
        ' The count check stops at maxRows. With maxRows -1 the count starts at 0 and only rises,
        ' so it never matches and the loop runs until the reader is exhausted.
        Do While cmAppointmentsSelect2.HasMoreRows AndAlso Not (l_nRowCount = maxRows)
            m_AppointmentGUID = CType(Me.dsDefault.Db.GetGuidNE(AppointmentsSelect2, 0, Me.m__AppointmentGUIDIsNull), System.Guid)
            m_ClientGUID = CType(Me.dsDefault.Db.GetGuidNE(AppointmentsSelect2, 1, Me.m__ClientGUIDIsNull), System.Guid)
            m_AppointmentStartTime = Me.dsDefault.Db.GetDateTime(AppointmentsSelect2, 2, Me.m__AppointmentStartTimeIsNull)
            m_PractitionerID = Me.dsDefault.Db.GetInt32(AppointmentsSelect2, 3, Me.m__PractitionerIDIsNull)
            m_AppointmentDate = Me.dsDefault.Db.GetDateTime(AppointmentsSelect2, 4, Me.m__AppointmentDateIsNull)
            m_FriendlyClientID = Me.dsDefault.Db.GetString(AppointmentsSelect2, 5, Me.m__FriendlyClientIDIsNull)
            m_PreferredName = Me.dsDefault.Db.GetString(AppointmentsSelect2, 6, Me.m__PreferredNameIsNull)
            ' Trailing blanks are trimmed from the name parts before they are joined.
            m_LastName = Me.dsDefault.Db.GetString(AppointmentsSelect2, 7, Me.m__LastNameIsNull).TrimEnd(" "c)
            m_FirstName = Me.dsDefault.Db.GetString(AppointmentsSelect2, 8, Me.m__FirstNameIsNull).TrimEnd(" "c)
            m_FriendlyClientID = Me.dsDefault.Db.GetString(AppointmentsSelect2, 5, Me.m__FriendlyClientIDIsNull)
            m_PreferredName = Me.dsDefault.Db.GetString(AppointmentsSelect2, 6, Me.m__PreferredNameIsNull)
            m_LastName = Me.dsDefault.Db.GetString(AppointmentsSelect2, 7, Me.m__LastNameIsNull).TrimEnd(" "c)
            m_FirstName = Me.dsDefault.Db.GetString(AppointmentsSelect2, 8, Me.m__FirstNameIsNull).TrimEnd(" "c)
            ' Both parts must be non-null. FirstName "Ann  " and LastName "Lee" become "Ann Lee",
            ' and if either is NULL the combined name is "".
            If (Not (Me.m__FirstNameIsNull) AndAlso Not (Me.m__LastNameIsNull)) Then
                m_ClientFirstLastName = (m_FirstName & (" " & m_LastName))
            Else
                m_ClientFirstLastName = ""
            End If
            ' The row gets the combined name rather than the separate first and last names, with
            ' DBNull wherever the matching IsNull flag is set.
            rowAppointments = dpAppointmentsByPractitionerDateSet.Appointments.NewAppointmentsRow
            rowAppointments("AppointmentGUID") = IIf(Me.m__AppointmentGUIDIsNull, System.Convert.DBNull, Me.m_AppointmentGUID)
            rowAppointments("ClientGUID") = IIf(Me.m__ClientGUIDIsNull, System.Convert.DBNull, Me.m_ClientGUID)
            rowAppointments.ClientFirstLastName = Me.m_ClientFirstLastName
            rowAppointments("AppointmentStartTime") = IIf(Me.m__AppointmentStartTimeIsNull, System.Convert.DBNull, Me.m_AppointmentStartTime)
            rowAppointments("PractitionerID") = IIf(Me.m__PractitionerIDIsNull, System.Convert.DBNull, Me.m_PractitionerID)
            rowAppointments("AppointmentDate") = IIf(Me.m__AppointmentDateIsNull, System.Convert.DBNull, Me.m_AppointmentDate)
            rowAppointments("FriendlyClientID") = IIf(Me.m__FriendlyClientIDIsNull, System.Convert.DBNull, Me.m_FriendlyClientID)
            rowAppointments("PreferredName") = IIf(Me.m__PreferredNameIsNull, System.Convert.DBNull, Me.m_PreferredName)
            AddRowAppointments()
            l_nRowCount = l_nRowCount + 1
            ' Advancing the reader updates HasMoreRows, which the loop condition tests.
            cmAppointmentsSelect2.HasMoreRows = AppointmentsSelect2.Read
        Loop
        AppointmentsSelect2.Close()
        Cleanup()
    End Sub
    ''' <summary>
    ''' Disposes the data store that the constructor created. Fill, FillPage and GetRecordCount all
    ''' call it in their Finally blocks.
    ''' </summary>
    Protected Sub Cleanup()
        Me.dsDefault.Dispose()
    End Sub

    Private Sub AddRowAppointments()
        Me.dpAppointmentsByPractitionerDateSet.Appointments.AddAppointmentsRow(Me.rowAppointments)
        ' Accepting each row marks it Unchanged, so the dataset does not show the loaded rows as
        ' pending inserts.
        Me.rowAppointments.AcceptChanges()
    End Sub
    ''' <summary>
    ''' The getter returns the raw condition. The query uses the QueryHelper result, which is placed
    ''' between WHERE and the fixed predicates, so it has to join onto them.
    ''' </summary>
    Public Property Filter() As String Implements IdpAppointmentsByPractitionerDateDataAdapter.Filter
        Get
            Dim FilterReturnValue As String
            FilterReturnValue = Me.filterCondition
            Return FilterReturnValue
        End Get
        Set(ByVal Value As String)
            Me.filterCondition = Value
            Me.filterString = Deklarit.Data.QueryHelper.AddFilterString(Me.filterCondition)
        End Set
    End Property
    ''' <summary>
    ''' Default ordering is a single term: PractitionerID ascending.
    ''' </summary>
    Private Sub Init_order_Appointments()
        Me.Order = New ArrayList()
        Me.Order.Add(New OrderAttribute(Attribute.PractitionerID, True))
    End Sub
    ''' <summary>
    ''' Maps an Attribute to its aliased column text, for callers building their own filter or order
    ''' expressions.
    ''' </summary>
    Public Shared Function GetAttributeName(ByVal attribute As Attribute) As String
        GetAttributeName = attributeNames(attribute)
    End Function
    ''' <summary>
    ''' Clears every per-row value and null flag before a fill, so nothing from an earlier call
    ''' leaks into new rows.
    ''' </summary>
    Private Sub Initialize()

        Me.resourceManager = Deklarit.Utils.ResourceManager.Instance
        Me.resourceManagerTables = New System.Resources.ResourceManager("Tables", Assembly.GetExecutingAssembly)
        Me.AV8Practit = CType(0, System.Int32)
        Me.AV9Appoint = System.DateTime.MinValue
        Me.scmdbuf = ""
        Me.m_WhereString = ""
        Me.m_RecordCount = CType(0, System.Int32)
        Me.sWhereSep = ""
        Me.m__AppointmentGUIDIsNull = False
        Me.m_AppointmentGUID = System.Guid.Empty
        Me.m__ClientGUIDIsNull = False
        Me.m_ClientGUID = System.Guid.Empty
        Me.m__AppointmentStartTimeIsNull = False
        Me.m_AppointmentStartTime = System.DateTime.MinValue
        Me.m__PractitionerIDIsNull = False
        Me.m_PractitionerID = CType(0, System.Int32)
        Me.m__AppointmentDateIsNull = False
        Me.m_AppointmentDate = System.DateTime.MinValue
        Me.m__FriendlyClientIDIsNull = False
        Me.m_FriendlyClientID = ""
        Me.m__PreferredNameIsNull = False
        Me.m_PreferredName = ""
        Me.m__LastNameIsNull = False
        Me.m_LastName = ""
        Me.m__FirstNameIsNull = False
        Me.m_FirstName = ""
        Me.m_ClientFirstLastName = ""
        ' A transaction set explicitly on the adapter takes precedence. Otherwise the ambient one
        ' is taken from the thread's named data slot, if any.
        If Me.Transaction Is Nothing Then
            Me.Transaction = _
                CType(System.Threading.Thread.GetData(System.Threading.Thread.GetNamedDataSlot(DeklaritTransaction.TransactionSlotName)), System.Data.IDbTransaction)
        End If
    End Sub
End Class
End Namespace
