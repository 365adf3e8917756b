' Reads one client, picked by ClientGUID plus an optional extra filter, from SQL Server into a
' typed dpClientLetterDataDataSet, together with that client's addresses, emails and phones. A
' Fill or FillPage call runs Initialize, takes a connection on the current transaction, stores the
' GUID in the fill parameters and in AV8ClientG, and rebuilds the ORDER BY text from Order. It
' then calls executePrivate, which runs four queries in turn: Client joined to its lookup tables,
' then Address, Email and Phone, each joined to the same set of client GUIDs. Each result row is
' built in a shared row field, added to its table and accepted. The adapter is read only: Update
' throws, and the IDataAdapter schema and mapping members return fixed values.
Imports System
Imports System.Data
Imports System.Data.Common
Imports System.Security.Permissions
Imports System.Security.Principal
Imports TransactionManager
Imports Microsoft.Practices.EnterpriseLibrary.PolicyInjection
Imports Microsoft.Practices.EnterpriseLibrary.Common
Imports Deklarit.Data
Imports Deklarit.Diagnostics
Imports System.Resources
Imports System.Reflection
Imports Deklarit.Utils
Imports System.Configuration

Namespace MPBF.SQL

#Region " Data Adapter dpClientLetterDataDataAdapter."
    'dpClientLetterDataDataAdapter
    'Version 4.6.0.9
    Public Class dpClientLetterDataDataAdapter
#Region " dpClientLetterDataDataAdapter Class Members "
        Implements System.Data.IDataAdapter, MPBF.IdpClientLetterDataDataAdapter
#Region " Enums used in dpClientLetterDataDataAdapter"
        ''' <summary>
        ''' Each member's ordinal is used as an index into attributeNames, so ClientGUID (0) maps to
        ''' "TM1.[ClientGUID]" and ClientTitle (17) maps to "T3.[Title]". The enum and the array
        ''' both have 25 entries and must keep the same order and count, or an ORDER BY will name
        ''' the wrong column.
        ''' </summary>
        Enum Attribute
            ClientGUID
            FirstName
            LastName
            Gender
            DateOfBirth
            Notes
            OccupationGUID
            Occupation
            HealthFundGUID
            HealthFund
            HealthFundMemberID
            MedicareNo
            MedicareExpiry
            SMS_Reminder
            Email_Reminder
            Phone_Reminder
            ClientTitleGUID
            ClientTitle
            PreferredPaymentTypeGUID
            PaymentType
            Deceased
            PrivacyFormSigned
            OccupationDetails
            FriendlyClientID
            PreferredName
        End Enum
#End Region
#Region " OrderAttribute"
        ''' <summary>
        ''' One term of an ORDER BY clause. The column text is resolved from attributeNames when the
        ''' object is built, so GetOrderString only has to concatenate strings.
        ''' </summary>
        Public Class OrderAttribute
            Public OrderAttributeName As Attribute
            Public OrderAttributeAscending As Boolean
            ''' <summary>
            ''' This is copied from attributeNames in the constructor, so assigning a new
            ''' OrderAttributeName later leaves this text, and therefore the sort column, unchanged.
            ''' </summary>
            Public OrderAttributeString As String
            Public Sub New(ByVal attributeName As Attribute, ByVal ascending As Boolean)
                OrderAttributeName = attributeName
                OrderAttributeAscending = ascending
                OrderAttributeString = attributeNames(OrderAttributeName)
            End Sub
            ''' <summary>
            ''' Single-argument form: the sort direction defaults to ascending.
            ''' </summary>
            Public Sub New(ByVal attributeName As Attribute)
                OrderAttributeName = attributeName
                OrderAttributeAscending = True
                OrderAttributeString = attributeNames(OrderAttributeName)
            End Sub
        End Class
#End Region

        ''' <summary>
        ''' The dataset being filled by the current call. Fill and FillPage set it before
        ''' executePrivate runs, and the AddRow methods add rows to its tables.
        ''' </summary>
        Private dpClientLetterDataSet As dpClientLetterDataDataSet
        ''' <summary>
        ''' Transaction passed to GetReadWriteConnection. When it is Nothing at Initialize time, it
        ''' is taken from the thread's named data slot.
        ''' </summary>
        Private daCurrentTransaction As IDbTransaction
        ''' <summary>
        ''' The raw filter text from the Filter setter. filterString below holds the processed form
        ''' that is placed into every WHERE clause.
        ''' </summary>
        Private filterCondition As String
        Private filterString As String
        Private filterStringCond As String
        ''' <summary>
        ''' Built in the constructor and rebuilt from Order on every Fill and FillPage.
        ''' reverseOrderString flips the direction of every term.
        ''' </summary>
        Private orderString As String
        Private reverseOrderString As String
        Private orderArray As ArrayList
        ''' <summary>
        ''' One-element parameter array. Besides serving GetFillParameters, it remembers the last
        ''' client GUID so the parameterless Fill and FillPage overloads can reuse it.
        ''' </summary>
        Private fillDataParameters() As DbParameter
        ''' <summary>
        ''' Row buffers shared between executePrivate and the AddRow methods. Each loop pass creates
        ''' a row here, fills its columns, and then calls the matching AddRow method.
        ''' </summary>
        Private rowPhone As dpClientLetterDataDataSet.PhoneRow
        Private rowEmail As dpClientLetterDataDataSet.EmailRow
        Private rowAddress As dpClientLetterDataDataSet.AddressRow
        Private rowClient As dpClientLetterDataDataSet.ClientRow
        Private m_RecordCount As Integer
        Private m_ClientAge As Integer
        Private m_StateID As Integer
        ''' <summary>
        ''' SQL text buffer reused for every query. In the paging boundary branches it briefly holds
        ''' a subquery's text before the full statement overwrites it.
        ''' </summary>
        Private scmdbuf As String
        ''' <summary>
        ''' The client WHERE clause built at the start of executePrivate. The Address, Email and
        ''' Phone statements reuse it, so all four queries select the same clients.
        ''' </summary>
        Private m_WhereString As String
        Private sWhereSep As String
        Private m_HealthFundMemberID As String
        Private m_MedicareNo As String
        ''' <summary>
        ''' Per-child query pieces: the 3, 32 and 54 sub-select strings belong to Address, Email and
        ''' Phone respectively, as do m_WhereString5, 4 and 3. Each where string is reset to an
        ''' empty string just before its query is built.
        ''' </summary>
        Private m_SubSelTopString3 As String
        Private m_WhereString5 As String
        Private m_SubSelTopString32 As String
        Private m_WhereString4 As String
        Private m_SubSelTopString54 As String
        Private m_WhereString3 As String
        Private m_PhoneType As String
        Private m_DateOfBirth As Date
        ''' <summary>
        ''' Each value field has a matching IsNull flag. The flag is passed to the dsDefault.Db
        ''' getter together with its column index, then read when the row is built to decide whether
        ''' the column gets DBNull.
        ''' </summary>
        Private m__ClientGUIDIsNull As Boolean
        Private m__FirstNameIsNull As Boolean
        Private m__LastNameIsNull As Boolean
        Private m__GenderIsNull As Boolean
        Private m__DateOfBirthIsNull As Boolean
        Private m__NotesIsNull As Boolean
        Private m__OccupationGUIDIsNull As Boolean
        Private m__OccupationIsNull As Boolean
        Private m__HealthFundGUIDIsNull As Boolean
        Private m__HealthFundIsNull As Boolean
        Private m__HealthFundMemberIDIsNull As Boolean
        Private m__MedicareNoIsNull As Boolean
        Private m__MedicareExpiryIsNull As Boolean
        Private m__SMS_ReminderIsNull As Boolean
        Private m_SMS_Reminder As Boolean
        Private m__Email_ReminderIsNull As Boolean
        Private m_Email_Reminder As Boolean
        Private m__Phone_ReminderIsNull As Boolean
        Private m_Phone_Reminder As Boolean
        Private m__ClientTitleGUIDIsNull As Boolean
        Private m__ClientTitleIsNull As Boolean
        Private m__PreferredPaymentTypeGUIDIsNull As Boolean
        Private m__PaymentTypeIsNull As Boolean
        Private m__DeceasedIsNull As Boolean
        Private m_Deceased As Boolean
        Private m__PrivacyFormSignedIsNull As Boolean
        Private m_PrivacyFormSigned As Boolean
        Private m__OccupationDetailsIsNull As Boolean
        Private m__FriendlyClientIDIsNull As Boolean
        Private m__PreferredNameIsNull As Boolean
        Private whereFixed As Boolean
        Private m__AddressGUIDIsNull As Boolean
        Private m__AddressLine1IsNull As Boolean
        Private m__AddressLine2IsNull As Boolean
        Private m__PostcodeIsNull As Boolean
        Private m__SuburbIsNull As Boolean
        Private m__StateRegionIsNull As Boolean
        Private m__PostcodeGUIDIsNull As Boolean
        Private m__StateIDIsNull As Boolean
        Private m__EmailGUIDIsNull As Boolean
        Private m__EmailAddressIsNull As Boolean
        Private m__PrimaryEmailIsNull As Boolean
        Private m_PrimaryEmail As Boolean
        Private m__PhoneGUIDIsNull As Boolean
        Private m__PhoneNoIsNull As Boolean
        Private m__PhoneExtensionIsNull As Boolean
        Private m__PhoneTypeIsNull As Boolean
        Private m__PrimaryPhoneIsNull As Boolean
        Private m_PrimaryPhone As Boolean
        Private m__PhoneTypeGUIDIsNull As Boolean
        Private m_Notes As String
        Private m_OccupationDetails As String
        Private m_FirstName As String
        Private m_LastName As String
        Private m_Gender As String
        Private m_Occupation As String
        Private m_HealthFund As String
        Private m_MedicareExpiry As String
        Private m_ClientTitle As String
        Private m_PaymentType As String
        Private m_FriendlyClientID As String
        Private m_PreferredName As String
        Private m_ClientLastFirstName As String
        Private m_ClientFirstLastName As String
        Private m_AddressLine1 As String
        Private m_AddressLine2 As String
        Private m_Postcode As String
        Private m_Suburb As String
        Private m_StateRegion As String
        Private m_EmailAddress As String
        Private m_PhoneNo As String
        Private m_PhoneExtension As String
        Private AV8ClientG As System.Guid
        Private m_ClientGUID As System.Guid
        Private m_OccupationGUID As System.Guid
        Private m_HealthFundGUID As System.Guid
        Private m_ClientTitleGUID As System.Guid
        Private m_PreferredPaymentTypeGUID As System.Guid
        Private m_AddressGUID As System.Guid
        Private m_PostcodeGUID As System.Guid
        Private m_EmailGUID As System.Guid
        Private m_PhoneGUID As System.Guid
        Private m_PhoneTypeGUID As System.Guid
#End Region

#Region " Constructor dpClientLetterDataDataAdapter "

        ''' <summary>
        ''' The DataStore is built once per adapter instance from the SQL Server 2005 handler, the
        ''' SqlClient provider name, Configuration.ConnectionString and the transaction slot name.
        ''' Order then defaults to ClientGUID ascending.
        ''' </summary>
        Public Sub New()
            MyBase.New()
            dsDefault = New Deklarit.Data.DataStore(New SqlServer2005Handler(), "System.Data.SqlClient", Configuration.ConnectionString, DeklaritTransaction.TransactionSlotName)
            Init_order_Client()
            ' The order strings are built here so they exist before the first fill, although each
            ' Fill and FillPage rebuilds them from the current Order.
            orderString = GetOrderString(Order, True)
            reverseOrderString = GetOrderString(Order, False)
        End Sub 'New
#End Region

#Region " Transaction Member dpClientLetterDataDataAdapter "

        ''' <summary>
        ''' Setting this makes the reads run inside an existing transaction, because
        ''' GetReadWriteConnection receives it on every fill and count.
        ''' </summary>
        Public Property Transaction() As System.Data.IDbTransaction Implements IdpClientLetterDataDataAdapter.Transaction
            Get
                Return daCurrentTransaction
            End Get

            Set(ByVal Value As System.Data.IDbTransaction)
                daCurrentTransaction = Value
            End Set
        End Property

#End Region

#Region " Order Member dpClientLetterDataDataAdapter "
        ''' <summary>
        ''' A list of OrderAttribute objects in order of precedence. A change takes effect at the
        ''' next Fill or FillPage, since those rebuild orderString. It must not be Nothing, because
        ''' GetOrderString reads its Count.
        ''' </summary>
        Public Property Order() As ArrayList Implements IdpClientLetterDataDataAdapter.Order
            Get
                Return orderArray
            End Get
            Set(ByVal Value As ArrayList)
                orderArray = Value
            End Set
        End Property

        ' Returns a string that contains an SQL ORDER BY clause.
        ' ListOrder is an ArrayList that contains OrderAttribute objects.
        ' Attributes are listed in order of precedence.
        ' AscendingOrder is a boolean that specifies the direction of the sort.

        Public Shared Function GetOrderString(ByVal ListOrder As ArrayList, ByVal AscendingOrder As Boolean) As String
            Dim orderAttr As OrderAttribute
            Dim clause1 As String = ""
            Dim clause2 As String = ""

            ' Example: terms [ClientGUID ascending, LastName descending] with AscendingOrder True
            ' give " ORDER BY  TM1.[ClientGUID],  TM1.[LastName] DESC". The same terms with False
            ' give " ORDER BY  TM1.[ClientGUID] DESC,  TM1.[LastName]". An empty list returns an
            ' empty string.
            If ListOrder.Count > 0 Then
                clause2 = " ORDER BY "
            End If
            For Each orderAttr In ListOrder
                ' A term whose own direction matches the requested direction gets no suffix, and
                ' any other term gets DESC. Passing False therefore reverses every term rather
                ' than forcing all terms to descend.
                If orderAttr.OrderAttributeAscending = AscendingOrder Then
                    clause1 &= clause2 & " " & orderAttr.OrderAttributeString
                Else
                    clause1 &= clause2 & " " & orderAttr.OrderAttributeString & " DESC"
                End If
                ' Only the first term is preceded by ORDER BY. Every later term is separated by a
                ' comma.
                clause2 = ", "
            Next
            Return clause1
        End Function
#End Region

#Region " IDataAdapter for dpClientLetterDataDataAdapter"

#Region " IDataAdapter.MissingMappingAction dpClientLetterDataDataAdapter"

        ''' <summary>
        ''' Always reports Passthrough. The setter discards the value it is given.
        ''' </summary>
        Public Property MissingMappingAction() As MissingMappingAction Implements System.Data.IDataAdapter.MissingMappingAction
            Get
                Return System.Data.MissingMappingAction.Passthrough
            End Get

            Set(ByVal Value As MissingMappingAction)
            End Set
        End Property

#End Region

#Region " IDataAdapter.MissingSchemaAction dpClientLetterDataDataAdapter"

        ''' <summary>
        ''' Always reports Ignore. The setter discards the value it is given.
        ''' </summary>
        Public Property MissingSchemaAction() As MissingSchemaAction Implements System.Data.IDataAdapter.MissingSchemaAction
            Get
                Return System.Data.MissingSchemaAction.Ignore
            End Get

            Set(ByVal Value As MissingSchemaAction)
            End Set
        End Property

#End Region

#Region " IDataAdapter.TableMappings dpClientLetterDataDataAdapter"

        ''' <summary>
        ''' Returns a new, empty collection on every read, so mappings added to it are not kept and
        ''' have no effect on filling.
        ''' </summary>
        Public ReadOnly Property TableMappings() As ITableMappingCollection Implements System.Data.IDataAdapter.TableMappings
            Get
                Return New DataTableMappingCollection
            End Get
        End Property

#End Region

#Region " IDataAdapater.FillSchema Method dpClientLetterDataDataAdapter"

        ''' <summary>
        ''' Returns the tables the dataset already contains, in their order, without querying the
        ''' database; schemaType has no effect. A dataset with no tables gives ReDim with an upper
        ''' bound of -1, which is a zero-length array.
        ''' </summary>
        Public Overridable Overloads Function FillSchema(ByVal dataSet As DataSet, ByVal schemaType As SchemaType) As DataTable() Implements System.Data.IDataAdapter.FillSchema
            Dim tmpDT As DataTable()
            ReDim tmpDT(dataSet.Tables.Count - 1)
            dataSet.Tables.CopyTo(tmpDT, 0)
            Return tmpDT
        End Function

#End Region

#Region " IDataAdapater.Update Method dpClientLetterDataDataAdapter"

        ''' <summary>
        ''' The adapter only reads, so any attempt to write changes back throws.
        ''' </summary>
        Public Overridable Overloads Function Update(ByVal dataSet As DataSet) As Integer Implements System.Data.IDataAdapter.Update
            Throw New InvalidOperationException
        End Function
#End Region

#End Region

#Region " Fill Methods dpClientLetterDataDataAdapter"
#Region " Fill Parameters dpClientLetterDataDataAdapter"
        '
        'DataAdapter Fill Parameters for dpClientLetterDataDataAdapter.Fill
        '
        ' Get the parameters used in FillDataSet methods (DataSet).
        Public Overridable Function GetFillParameters() As IDataParameter() Implements System.Data.IDataAdapter.GetFillParameters
            ' The array is built on first use and cached. Later calls return the same array,
            ' including whatever GUID was last stored in it.
            If fillDataParameters Is Nothing Then
                Dim factory As DbProviderFactory
                factory = DbProviderFactories.GetFactory("System.Data.SqlClient")
                Dim param As DbParameter = factory.CreateParameter
                param.ParameterName = "ClientGUID"
                param.DbType = DbType.Guid
                ' The name here has no @ prefix. The query commands add their own "@ClientGUID"
                ' parameters, and this array only carries the value across calls.
                fillDataParameters = New DbParameter() {param}
            End If
            Return fillDataParameters
        End Function


        '
        ' Private Method to populate the Parameters used in FillDataSet methods (DataSet).
        Private Sub SetFillParameters(ByVal clientGUID As Guid)

            ' Makes sure the array exists before the GUID is stored. The parameterless Fill and
            ' FillPage overloads later read that stored GUID back.
            If fillDataParameters Is Nothing Then
                Me.GetFillParameters()
            End If
            fillDataParameters(0).Value = clientGUID
        End Sub

#End Region

#Region " DataSet methods dpClientLetterDataDataAdapter"
        '
        ' FillDS method that takes a DataSet, as well as the variables used in the WHERE clauses (DataSet).
        Public Overridable Overloads Function Fill(ByVal dataSet As dpClientLetterDataDataSet, ByVal clientGUID As System.Guid) As Integer Implements IdpClientLetterDataDataAdapter.Fill
            ' Runs before the Try block so that the read fields are reset and a transaction from
            ' the thread slot is picked up before the connection is taken.
            Initialize()
            Try
                ' The connection is opened on daCurrentTransaction, which is either the caller's
                ' transaction or the one Initialize found in the thread slot.
                connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
                dpClientLetterDataSet = dataSet
                SetFillParameters(clientGUID)
                AV8ClientG = clientGUID
                orderString = GetOrderString(Order, True)
                reverseOrderString = GetOrderString(Order, False)
                ' Passing startRow 0 and maxRows -1 selects the unpaged branch of executePrivate.
                ' Because the row counter never equals -1, the client loop runs until the reader
                ' is exhausted.
                executePrivate(0, -1)
            Finally
                ' Cleanup sits in Finally, so the DataStore is disposed even when a query throws.
                Cleanup()
            End Try
            ' The return value is always 0, not the number of rows loaded; GetRecordCount supplies
            ' a count.
            Return 0
        End Function 'FillDS

        '
        ' GetRecordCount method (DataSet).
        Public Overridable Overloads Function GetRecordCount(ByVal clientGUID As System.Guid) As Integer Implements IdpClientLetterDataDataAdapter.GetRecordCount
            ' Runs without Initialize, so it uses whatever Transaction and filterString the
            ' adapter already holds.
            Try
                ' Storing the GUID here also makes a later parameterless Fill target the same
                ' client.
                SetFillParameters(clientGUID)

                Return GetInternalRecordCount(clientGUID)
            Finally
                Cleanup()
            End Try
        End Function
        ''' <summary>
        ''' Counts with the same LEFT JOINs as the client query. LEFT JOINs keep every Client row,
        ''' so the count is the number of Client rows with this ClientGUID that pass the Filter, as
        ''' in the client query.
        ''' </summary>
        Private Function GetInternalRecordCount(ByVal clientGUID As System.Guid) As Integer

            connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

            ' Same shape as the WHERE clause in executePrivate: the filter text comes first and
            ' the ClientGUID test last. With no filter this is " WHERE   TM1.[ClientGUID] =
            ' @ClientGUID".
            Dim WhereString As String = " WHERE " & filterString & "  TM1.[ClientGUID] = @ClientGUID"

            scmdbuf = "SELECT COUNT("
            ' The joins are copied from the client query. Filter text that refers to the T2 to T5
            ' aliases therefore parses here as well, and the count matches the rows the client
            ' query would return.
            scmdbuf = scmdbuf & "*) FROM (((([Client] TM1 LEFT JOIN [PaymentTypes] T2 ON T2.[PaymentTypeGUID] = TM1.[PreferredPaymentTypeGUID]) LEFT JOIN [Titles] T3 ON T3.[TitleGUID] = TM1.[ClientTitleGUID]) LEFT JOIN [HealthFund] T4 ON T4.[HealthFundGUID] = TM1.[HealthFundGUID]) LEFT JOIN [Occupations] T5 ON T5.[OccupationGUID] = TM1.[OccupationGUID])" & WhereString & "  "
            cmClientSelect1 = connDefault.GetCommand(scmdbuf, False)

            ' The parameter is added only when the command has none, so a command that already
            ' carries @ClientGUID is not given a second one.
            If cmClientSelect1.IDbCommand.Parameters.Count = 0 Then
                cmClientSelect1.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ClientGUID", DbType.Guid))
            End If
            cmClientSelect1.SetParameter(0, clientGUID)
            cmClientSelect1.ErrorMask = cmClientSelect1.ErrorMask Or CType(1, ErrorMask)
            ClientSelect1 = cmClientSelect1.FetchData

            ' A null first column is treated as a count of zero.
            If ClientSelect1.IsDBNull(0) Then
                m_RecordCount = 0
            Else
                m_RecordCount = ClientSelect1.GetInt32(0)
            End If
            ' The reader is closed before returning, freeing the connection for the next command.
            ClientSelect1.Close()

            Return m_RecordCount
        End Function


        ''' <summary>
        ''' A typed dataset is filled directly. Any other DataSet is filled through a temporary
        ''' typed one and receives its rows by Merge. Either way, the client GUID stored by an
        ''' earlier call is reused, and the typed overload throws ArgumentException when none was
        ''' ever stored.
        ''' </summary>
        Public Overridable Overloads Function Fill(ByVal dataSet As DataSet) As Integer Implements System.Data.IDataAdapter.Fill, MPBF.IdpClientLetterDataDataAdapter.Fill

            '           If the dataSet is already a dpClientLetterDataDataSet
            '           fill it and return:

            dpClientLetterDataSet = TryCast(dataSet, dpClientLetterDataDataSet)
            If Not dpClientLetterDataSet Is Nothing Then
                Return Fill(dpClientLetterDataSet)
            End If

            '           Otherwise  create a new dpClientLetterDataDataSet,
            '           fill it, and merge it into the passed data set:

            dpClientLetterDataSet = New dpClientLetterDataDataSet
            Fill(dpClientLetterDataSet)
            ' Merge copies the temporary dataset's tables and rows into the caller's DataSet,
            ' adding any tables and columns the caller's DataSet lacks.
            dataSet.Merge(dpClientLetterDataSet)

            ' Returns 0 whatever was loaded, like the typed overloads.
            Return 0

        End Function 'Fill
#End Region

#Region " Paging DataSet methods dpClientLetterDataDataAdapter"

        'FillPageDS method that takes a DataSet, as well as the variables used in the WHERE clauses (DataSet).
        Public Overridable Overloads Function FillPage(ByVal dataSet As dpClientLetterDataDataSet, ByVal clientGUID As System.Guid, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IdpClientLetterDataDataAdapter.FillPage

            ' Same steps as Fill, but with the caller's paging window. Example: startRow 20 with
            ' maxRows 10 loads client rows 21 to 30 in Order, while startRow 0 with maxRows 10
            ' uses a TOP 10 query.
            Initialize()
            Try
                connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
                dpClientLetterDataSet = dataSet
                SetFillParameters(clientGUID)
                AV8ClientG = clientGUID
                orderString = GetOrderString(Order, True)
                reverseOrderString = GetOrderString(Order, False)
                executePrivate(startRow, maxRows)
            Finally
                Cleanup()
            End Try
            Return 0
        End Function 'FillPageDS

        ''' <summary>
        ''' Same dispatch as Fill(DataSet): a typed dataset is paged directly, and any other DataSet
        ''' receives the page by Merge from a temporary typed one.
        ''' </summary>
        Public Overridable Overloads Function FillPage(ByVal dataSet As DataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements MPBF.IdpClientLetterDataDataAdapter.FillPage

            '           If the dataSet is already a dpClientLetterDataDataSet
            '           fill it and return:

            dpClientLetterDataSet = TryCast(dataSet, dpClientLetterDataDataSet)
            If Not dpClientLetterDataSet Is Nothing Then
                Return FillPage(dpClientLetterDataSet, startRow, maxRows)
            End If

            '           Otherwise  create a new dpClientLetterDataDataSet,
            '           fill it, and merge it into the passed data set:

            dpClientLetterDataSet = New dpClientLetterDataDataSet
            FillPage(dpClientLetterDataSet, startRow, maxRows)
            dataSet.Merge(dpClientLetterDataSet)

            Return 0

        End Function 'FillPage

#End Region
#End Region

#Region " Where variables dpClientLetterDataDataAdapter"
        '
        ' Page variables for WHERE clauses (DataSet).
        ' Paging Variable Fill Method
        Public Overridable Overloads Function Fill(ByVal dataSet As dpClientLetterDataDataSet) As Integer Implements IdpClientLetterDataDataAdapter.Fill
            ' Reuses the GUID stored by an earlier Fill, FillPage, SetFillParameters or
            ' GetRecordCount call. The value is turned into a string and parsed back into a Guid.
            ' If the parameter array was never built, ArgumentException is thrown.
            If Not (fillDataParameters Is Nothing) Then
                Fill(dataSet, New Guid(fillDataParameters(0).Value.ToString))
            Else
                Throw New ArgumentException
            End If
            Return 0
        End Function 'Fill
        '
        ' Paging Variable Fill Method
        Public Overridable Overloads Function FillPage(ByVal dataSet As dpClientLetterDataDataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IdpClientLetterDataDataAdapter.FillPage
            ' Paged version of the parameterless Fill. It has the same requirement that a GUID was
            ' stored earlier, and the same ArgumentException otherwise.
            If Not (fillDataParameters Is Nothing) Then
                FillPage(dataSet, New Guid(fillDataParameters(0).Value.ToString), startRow, maxRows)
            Else
                Throw New ArgumentException
            End If
            Return 0
        End Function 'FillPage
#End Region

#Region " SelectCommand methods dpClientLetterDataDataAdapter"
        '
        ' SelectCommands (DataSet).

        Public Sub executePrivate(ByVal startRow As Integer, ByVal maxRows As Integer)
            ' The filter text is placed directly in front of the ClientGUID test, so for the SQL
            ' to parse it must be empty or end in a connective. Every query below selects rows for
            ' this one client GUID only.
            m_WhereString = " WHERE " & filterString & "  TM1.[ClientGUID] = @ClientGUID"
            Dim clientRowCount As Integer
            ' There are three cases. maxRows of 0 or more with startRow 0 uses TOP. maxRows of 0
            ' or more with a later startRow uses ROW_NUMBER numbering. A negative maxRows loads
            ' every matching row.
            If maxRows >= 0 Then
                ' With startRow 0 the query is "SELECT TOP maxRows" sorted by orderString. For
                ' example, maxRows 10 returns the first 10 matching clients in Order, and maxRows
                ' 0 returns none.
                If startRow = 0 Then
                    ' Non-Boundary condition
                    scmdbuf = "SELECT TOP " & _
                    maxRows.ToString & _
                    "  TM1.[ClientGUID], TM1.[FirstName]," & _
                    " TM1.[LastName]," & _
                    " TM1.[Gender]," & _
                    " TM1.[DateOfBirth]," & _
                    " TM1.[Notes]," & _
                    " TM1.[OccupationGUID]," & _
                    " T5.[Occupation]," & _
                    " TM1.[HealthFundGUID]," & _
                    " T4.[HealthFund]," & _
                    " TM1.[HealthFundMemberID]," & _
                    " TM1.[MedicareNo]," & _
                    " TM1.[MedicareExpiry]," & _
                    " TM1.[SMS_Reminder]," & _
                    " TM1.[Email_Reminder]," & _
                    " TM1.[Phone_Reminder]," & _
                    " TM1.[ClientTitleGUID] AS ClientTitleGUID," & _
                    " T3.[Title] AS ClientTitle," & _
                    " TM1.[PreferredPaymentTypeGUID] AS PreferredPaymentTypeGUID," & _
                    " T2.[PaymentType]," & _
                    " TM1.[Deceased]," & _
                    " TM1.[PrivacyFormSigned]," & _
                    " TM1.[OccupationDetails]," & _
                    " TM1.[FriendlyClientID]," & _
                    " TM1.[PreferredName]" & _
                    " " & _
                    " FROM (((([Client] TM1" & _
                    " LEFT JOIN [PaymentTypes] T2 ON T2.[PaymentTypeGUID] = TM1.[PreferredPaymentTypeGUID]) LEFT JOIN [Titles] T3 ON T3.[TitleGUID] = TM1.[ClientTitleGUID]) LEFT JOIN [HealthFund] T4 ON T4.[HealthFundGUID] = TM1.[HealthFundGUID]) LEFT JOIN [Occupations] T5 ON T5.[OccupationGUID] = TM1.[OccupationGUID])" & _
                    m_WhereString & _
                    "" & _
                    "" & orderString & ""
                Else ' Boundary condition
                    ' m_WhereString always begins with " WHERE ", so this comparison with an empty
                    ' string never matches and sWhereSep becomes " AND ".
                    If String.Compare(m_WhereString.TrimEnd(New Char() {" "c}), "".TrimEnd(New Char() {" "c}), False, System.Globalization.CultureInfo.CurrentCulture) = 0 Then
                        sWhereSep = " WHERE "
                    Else
                        sWhereSep = " AND "
                    End If
                    ' ROW_NUMBER numbers the filtered rows in orderString order, and the outer
                    ' query keeps DK_PAGENUM from startRow+1 to startRow+maxRows. For example,
                    ' startRow 20 with maxRows 10 keeps 21 to 30. SQL Server requires an ORDER BY
                    ' inside OVER, so Order must not be empty here. The extra DK_PAGENUM column
                    ' sits after the 25 columns the loop reads and is never read.
                    scmdbuf = " SELECT * FROM ( SELECT " &
                        " TM1.[ClientGUID], TM1.[FirstName]," & _
                        " TM1.[LastName]," & _
                        " TM1.[Gender]," & _
                        " TM1.[DateOfBirth]," & _
                        " TM1.[Notes]," & _
                        " TM1.[OccupationGUID]," & _
                        " T5.[Occupation]," & _
                        " TM1.[HealthFundGUID]," & _
                        " T4.[HealthFund]," & _
                        " TM1.[HealthFundMemberID]," & _
                        " TM1.[MedicareNo]," & _
                        " TM1.[MedicareExpiry]," & _
                        " TM1.[SMS_Reminder]," & _
                        " TM1.[Email_Reminder]," & _
                        " TM1.[Phone_Reminder]," & _
                        " TM1.[ClientTitleGUID] AS ClientTitleGUID," & _
                        " T3.[Title] AS ClientTitle," & _
                        " TM1.[PreferredPaymentTypeGUID] AS PreferredPaymentTypeGUID," & _
                        " T2.[PaymentType]," & _
                        " TM1.[Deceased]," & _
                        " TM1.[PrivacyFormSigned]," & _
                        " TM1.[OccupationDetails]," & _
                        " TM1.[FriendlyClientID]," & _
                        " TM1.[PreferredName]," & _
                        " ROW_NUMBER() OVER  ( " & orderString & " ) AS DK_PAGENUM  " &
                        " FROM (((([Client] TM1" & _
                    " LEFT JOIN [PaymentTypes] T2 ON T2.[PaymentTypeGUID] = TM1.[PreferredPaymentTypeGUID]) LEFT JOIN [Titles] T3 ON T3.[TitleGUID] = TM1.[ClientTitleGUID]) LEFT JOIN [HealthFund] T4 ON T4.[HealthFundGUID] = TM1.[HealthFundGUID]) LEFT JOIN [Occupations] T5 ON T5.[OccupationGUID] = TM1.[OccupationGUID]) " & _
                    m_WhereString & _
                    " ) AS DK_PAGE WHERE DK_PAGENUM BETWEEN " & (startRow + 1).ToString & " AND " & (startRow + maxRows).ToString & ""
                End If
            Else
                ' Unpaged form: the same columns and joins, with no row limit, sorted by
                ' orderString.
                scmdbuf = "SELECT TM1.[ClientGUID], TM1.[FirstName], TM1.[LastName], TM1.[Gender], TM1.[DateOfBirth], TM1.[Notes], TM1.[OccupationGUID], T5.[Occupation], TM1.[HealthFundGUID], T4.[HealthFund], TM1.[HealthFundMemberID], TM1.[MedicareNo], TM1.[MedicareExpiry], TM1.[SMS_Reminder], TM1.[Email_Reminder], TM1.[Phone_Reminder], TM1.[ClientTitleGUID] AS ClientTitleGUID, T3.[Title] AS ClientTitle, TM1.[PreferredPaymentTypeGUID] AS PreferredPaymentTypeGUID, T2.[PaymentType], TM1.[Deceased], TM1.[PrivacyFormSigned], TM1.[OccupationDetails], TM1.[FriendlyClientID], TM1.[PreferredName] FROM (((([Client] TM1 LEFT JOIN [PaymentTypes] T2 ON T2.[PaymentTypeGUID] = TM1.[PreferredPaymentTypeGUID]) LEFT JOIN [Titles] T3 ON T3.[TitleGUID] = TM1.[ClientTitleGUID]) LEFT JOIN [HealthFund] T4 ON T4.[HealthFundGUID] = TM1.[HealthFundGUID]) LEFT JOIN [Occupations] T5 ON T5.[OccupationGUID] = TM1.[OccupationGUID])" & m_WhereString & "" & orderString & " "
            End If

            ' The command is created from the text just built, on the connection opened by the
            ' calling Fill or FillPage.
            cmClientSelect2 = connDefault.GetCommand(scmdbuf, False)
            If cmClientSelect2.IDbCommand.Parameters.Count = 0 Then
                cmClientSelect2.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ClientGUID", DbType.Guid))
            End If
            ' Binds AV8ClientG, which the calling Fill or FillPage set to its clientGUID argument.
            cmClientSelect2.SetParameter(0, AV8ClientG)
            cmClientSelect2.ErrorMask = cmClientSelect2.ErrorMask Or CType(1, ErrorMask)

            ' The loop reads columns before it calls Read, so it relies on FetchData leaving the
            ' reader on its first row with HasMoreRows set to match.
            ClientSelect2 = cmClientSelect2.FetchData
            clientRowCount = 0
            ' The loop stops when the reader runs out or when maxRows rows have been added. With
            ' maxRows -1 only the end of the reader stops it, and in the paged cases the counter
            ' caps the rows again after TOP or BETWEEN.
            While cmClientSelect2.HasMoreRows AndAlso clientRowCount <> maxRows
                m_ClientGUID = dsDefault.Db.GetGuidNE(ClientSelect2, 0, m__ClientGUIDIsNull)
                ' Trailing spaces are trimmed from the names, HealthFundMemberID, MedicareNo and
                ' MedicareExpiry. The other text columns are kept exactly as stored.
                m_FirstName = dsDefault.Db.GetString(ClientSelect2, 1, m__FirstNameIsNull).TrimEnd(New Char() {" "c})
                m_LastName = dsDefault.Db.GetString(ClientSelect2, 2, m__LastNameIsNull).TrimEnd(New Char() {" "c})
                m_Gender = dsDefault.Db.GetString(ClientSelect2, 3, m__GenderIsNull)
                m_DateOfBirth = dsDefault.Db.GetDateTime(ClientSelect2, 4, m__DateOfBirthIsNull)
                m_Notes = dsDefault.Db.GetString(ClientSelect2, 5, m__NotesIsNull)
                m_OccupationGUID = dsDefault.Db.GetGuidNE(ClientSelect2, 6, m__OccupationGUIDIsNull)
                m_Occupation = dsDefault.Db.GetString(ClientSelect2, 7, m__OccupationIsNull)
                m_HealthFundGUID = dsDefault.Db.GetGuidNE(ClientSelect2, 8, m__HealthFundGUIDIsNull)
                m_HealthFund = dsDefault.Db.GetString(ClientSelect2, 9, m__HealthFundIsNull)
                m_HealthFundMemberID = dsDefault.Db.GetString(ClientSelect2, 10, m__HealthFundMemberIDIsNull).TrimEnd(New Char() {" "c})
                m_MedicareNo = dsDefault.Db.GetString(ClientSelect2, 11, m__MedicareNoIsNull).TrimEnd(New Char() {" "c})
                m_MedicareExpiry = dsDefault.Db.GetString(ClientSelect2, 12, m__MedicareExpiryIsNull).TrimEnd(New Char() {" "c})
                m_SMS_Reminder = dsDefault.Db.GetBoolean(ClientSelect2, 13, m__SMS_ReminderIsNull)
                m_Email_Reminder = dsDefault.Db.GetBoolean(ClientSelect2, 14, m__Email_ReminderIsNull)
                m_Phone_Reminder = dsDefault.Db.GetBooleanNE(ClientSelect2, 15, m__Phone_ReminderIsNull)
                m_ClientTitleGUID = dsDefault.Db.GetGuid(ClientSelect2, 16, m__ClientTitleGUIDIsNull)
                m_ClientTitle = dsDefault.Db.GetString(ClientSelect2, 17, m__ClientTitleIsNull)
                m_PreferredPaymentTypeGUID = dsDefault.Db.GetGuid(ClientSelect2, 18, m__PreferredPaymentTypeGUIDIsNull)
                m_PaymentType = dsDefault.Db.GetString(ClientSelect2, 19, m__PaymentTypeIsNull)
                m_Deceased = dsDefault.Db.GetBoolean(ClientSelect2, 20, m__DeceasedIsNull)
                m_PrivacyFormSigned = dsDefault.Db.GetBoolean(ClientSelect2, 21, m__PrivacyFormSignedIsNull)
                m_OccupationDetails = dsDefault.Db.GetString(ClientSelect2, 22, m__OccupationDetailsIsNull)
                m_FriendlyClientID = dsDefault.Db.GetString(ClientSelect2, 23, m__FriendlyClientIDIsNull)
                m_PreferredName = dsDefault.Db.GetString(ClientSelect2, 24, m__PreferredNameIsNull)
                m_PaymentType = dsDefault.Db.GetString(ClientSelect2, 19, m__PaymentTypeIsNull)
                m_ClientTitle = dsDefault.Db.GetString(ClientSelect2, 17, m__ClientTitleIsNull)
                m_HealthFund = dsDefault.Db.GetString(ClientSelect2, 9, m__HealthFundIsNull)
                m_Occupation = dsDefault.Db.GetString(ClientSelect2, 7, m__OccupationIsNull)
                ' The combined names are built from the values just read. For example, LastName
                ' "B" and FirstName "A" give "B, A" and "A B". They are written through typed
                ' properties without a DBNull check.
                m_ClientLastFirstName = m_LastName & ", " & m_FirstName
                m_ClientFirstLastName = m_FirstName & " " & m_LastName

                ' Age is computed only when a date of birth is present. For a row without one,
                ' m_ClientAge keeps the value from the previous row of this fill, or the 0 set by
                ' Initialize for the first row.
                If Not (m__DateOfBirthIsNull) Then
                    m_ClientAge = DateTimeUtil.Age(m_DateOfBirth, Date.Now)
                End If

                ' NewClientRow creates a row with the Client table's schema that is not yet in the
                ' table. AddRowClient attaches it after every column has been set.
                rowClient = dpClientLetterDataSet.Client.NewClientRow
                ' Each IIf writes DBNull when the getter flagged the column as null, and the read
                ' value otherwise.
                rowClient("ClientGUID") = IIf(m__ClientGUIDIsNull, DBNull.Value, m_ClientGUID)
                rowClient("FirstName") = IIf(m__FirstNameIsNull, DBNull.Value, m_FirstName)
                rowClient("LastName") = IIf(m__LastNameIsNull, DBNull.Value, m_LastName)
                rowClient("Gender") = IIf(m__GenderIsNull, DBNull.Value, m_Gender)
                rowClient.ClientFirstLastName = m_ClientFirstLastName
                rowClient.ClientLastFirstName = m_ClientLastFirstName
                rowClient("DateOfBirth") = IIf(m__DateOfBirthIsNull, DBNull.Value, m_DateOfBirth)
                rowClient.ClientAge = m_ClientAge
                rowClient("Notes") = IIf(m__NotesIsNull, DBNull.Value, m_Notes)
                rowClient("OccupationGUID") = IIf(m__OccupationGUIDIsNull, DBNull.Value, m_OccupationGUID)
                rowClient("Occupation") = IIf(m__OccupationIsNull, DBNull.Value, m_Occupation)
                rowClient("HealthFundGUID") = IIf(m__HealthFundGUIDIsNull, DBNull.Value, m_HealthFundGUID)
                rowClient("HealthFund") = IIf(m__HealthFundIsNull, DBNull.Value, m_HealthFund)
                rowClient("HealthFundMemberID") = IIf(m__HealthFundMemberIDIsNull, DBNull.Value, m_HealthFundMemberID)
                rowClient("MedicareNo") = IIf(m__MedicareNoIsNull, DBNull.Value, m_MedicareNo)
                rowClient("MedicareExpiry") = IIf(m__MedicareExpiryIsNull, DBNull.Value, m_MedicareExpiry)
                rowClient("SMS_Reminder") = IIf(m__SMS_ReminderIsNull, DBNull.Value, m_SMS_Reminder)
                rowClient("Email_Reminder") = IIf(m__Email_ReminderIsNull, DBNull.Value, m_Email_Reminder)
                rowClient("Phone_Reminder") = IIf(m__Phone_ReminderIsNull, DBNull.Value, m_Phone_Reminder)
                rowClient("ClientTitleGUID") = IIf(m__ClientTitleGUIDIsNull, DBNull.Value, m_ClientTitleGUID)
                rowClient("ClientTitle") = IIf(m__ClientTitleIsNull, DBNull.Value, m_ClientTitle)
                rowClient("PreferredPaymentTypeGUID") = IIf(m__PreferredPaymentTypeGUIDIsNull, DBNull.Value, m_PreferredPaymentTypeGUID)
                rowClient("PaymentType") = IIf(m__PaymentTypeIsNull, DBNull.Value, m_PaymentType)
                rowClient("Deceased") = IIf(m__DeceasedIsNull, DBNull.Value, m_Deceased)
                rowClient("PrivacyFormSigned") = IIf(m__PrivacyFormSignedIsNull, DBNull.Value, m_PrivacyFormSigned)
                rowClient("OccupationDetails") = IIf(m__OccupationDetailsIsNull, DBNull.Value, m_OccupationDetails)
                rowClient("FriendlyClientID") = IIf(m__FriendlyClientIDIsNull, DBNull.Value, m_FriendlyClientID)
                rowClient("PreferredName") = IIf(m__PreferredNameIsNull, DBNull.Value, m_PreferredName)
                ' Adds the row to the Client table and accepts it, so it is not reported as a
                ' pending change.
                AddRowClient()
                clientRowCount += 1
                ' Read moves the reader to the next row. HasMoreRows becomes False when there are
                ' no rows left, which ends the loop.
                cmClientSelect2.HasMoreRows = ClientSelect2.Read
            End While
            ' The reader is closed before the Address command runs on the same connection.
            ClientSelect2.Close()
            ' The where string is reset to an empty string, so the Address query adds no condition
            ' beyond the client set it joins to.
            m_WhereString5 = ""
            If maxRows >= 0 Then
                If startRow = 0 Then
                    ' This TOP subquery picks the client GUIDs for the page. It uses the same
                    ' m_WhereString but ranks clients by ClientGUID, not by Order, and only Client
                    ' is in scope under the alias TM1.
                    m_SubSelTopString3 = "(SELECT TOP " & _
                    maxRows.ToString & _
                    " TM1.[ClientGUID] " & _
                    " FROM [Client]  TM1 " & _
                    m_WhereString & _
                    " ORDER BY TM1.[ClientGUID] )"
                    ' The INNER JOIN to the client subquery limits addresses to the clients chosen
                    ' above. The INNER JOINs to Postcode and StateRegion drop any address whose
                    ' postcode, or whose postcode's state, has no matching row.
                    scmdbuf = "SELECT T1.[ClientGUID], T1.[AddressGUID], T1.[AddressLine1]," & _
                    " T1.[AddressLine2]," & _
                    " T2.[Postcode]," & _
                    " T2.[Suburb]," & _
                    " T3.[StateRegion]," & _
                    " T1.[PostcodeGUID]," & _
                    " T2.[StateID]" & _
                    " FROM ((([Address] T1" & _
                    " INNER JOIN [Postcode] T2 ON T2.[PostcodeGUID] = T1.[PostcodeGUID]) INNER JOIN [StateRegion] T3 ON T3.[StateID] = T2.[StateID]) INNER JOIN " & _
                    " " & _
                    m_SubSelTopString3 & "" & _
                    "  TMX ON TMX.[ClientGUID] = T1.[ClientGUID])" & _
                    m_WhereString5 & _
                    " ORDER BY T1.[ClientGUID]"
                Else ' Boundary condition
                    ' The boundary page of client GUIDs is numbered with ROW_NUMBER by ClientGUID
                    ' and uses the same startRow+1 to startRow+maxRows bounds. It is wrapped in
                    ' parentheses so it can be joined as the derived table TMX.
                    scmdbuf = "( SELECT * FROM ( SELECT TM1.[ClientGUID], ROW_NUMBER() OVER  (  ORDER BY TM1.[ClientGUID]  ) AS DK_PAGENUM  " &
                    " FROM [Client]  TM1  " &
                    m_WhereString & _
                    " ) AS DK_PAGE WHERE DK_PAGENUM BETWEEN " & (startRow + 1).ToString & " AND " & (startRow + maxRows).ToString & ")"
                    m_SubSelTopString3 = scmdbuf
                    scmdbuf = "SELECT T1.[ClientGUID], T1.[AddressGUID], T1.[AddressLine1]," & _
                    " T1.[AddressLine2]," & _
                    " T2.[Postcode]," & _
                    " T2.[Suburb]," & _
                    " T3.[StateRegion]," & _
                    " T1.[PostcodeGUID]," & _
                    " T2.[StateID]" & _
                    " FROM ((([Address] T1" & _
                    " INNER JOIN [Postcode] T2 ON T2.[PostcodeGUID] = T1.[PostcodeGUID]) INNER JOIN [StateRegion] T3 ON T3.[StateID] = T2.[StateID]) INNER JOIN " & _
                    " " & _
                    m_SubSelTopString3 & "" & _
                    "  TMX ON TMX.[ClientGUID] = T1.[ClientGUID])" & _
                    m_WhereString5 & _
                    " ORDER BY T1.[ClientGUID]"
                End If
            Else
                ' m_WhereString5 was just set to an empty string, so this first branch is taken
                ' and sWhereSep stays empty. The statement below then ends with m_WhereString
                ' followed only by blanks and the ORDER BY.
                If String.Compare(m_WhereString5.TrimEnd(New Char() {" "c}), "".TrimEnd(New Char() {" "c}), False, System.Globalization.CultureInfo.CurrentCulture) = 0 Then
                    sWhereSep = ""
                Else
                    sWhereSep = ""
                    If String.Compare(m_WhereString.TrimEnd(New Char() {" "c}), "".TrimEnd(New Char() {" "c}), False, System.Globalization.CultureInfo.CurrentCulture) <> 0 Then
                        sWhereSep = " AND "
                    Else
                        sWhereSep = " WHERE "
                    End If
                    m_WhereString5 = m_WhereString5.Substring(7)
                End If
                m_SubSelTopString3 = "[Client]"
                ' Client is joined directly under the alias TM1 here, so the TM1 references in
                ' m_WhereString resolve in the outer WHERE clause. The result is " ... INNER JOIN
                ' [Client]  TM1 ON TM1.[ClientGUID] = T1.[ClientGUID]) WHERE ... TM1.[ClientGUID]
                ' = @ClientGUID ... ORDER BY T1.[ClientGUID] ".
                scmdbuf = "SELECT T1.[ClientGUID], T1.[AddressGUID], T1.[AddressLine1]," & _
                " T1.[AddressLine2]," & _
                " T2.[Postcode]," & _
                " T2.[Suburb]," & _
                " T3.[StateRegion]," & _
                " T1.[PostcodeGUID]," & _
                " T2.[StateID]" & _
                " FROM ((([Address] T1" & _
                " INNER JOIN [Postcode] T2 ON T2.[PostcodeGUID] = T1.[PostcodeGUID]) INNER JOIN [StateRegion] T3 ON T3.[StateID] = T2.[StateID]) INNER JOIN " & _
                " " & _
                m_SubSelTopString3 & "" & _
                "  TM1 ON TM1.[ClientGUID] = T1.[ClientGUID])" & _
                m_WhereString & _
                " " & _
                sWhereSep & " " & _
                m_WhereString5 & _
                " ORDER BY T1.[ClientGUID] "
            End If

            ' Same binding pattern as the client query: one @ClientGUID parameter, added only when
            ' the command has none, set to AV8ClientG.
            cmAddressSelect1 = connDefault.GetCommand(scmdbuf, False)
            If cmAddressSelect1.IDbCommand.Parameters.Count = 0 Then
                cmAddressSelect1.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ClientGUID", DbType.Guid))
            End If
            cmAddressSelect1.SetParameter(0, AV8ClientG)
            cmAddressSelect1.ErrorMask = cmAddressSelect1.ErrorMask Or CType(1, ErrorMask)

            AddressSelect1 = cmAddressSelect1.FetchData
            ' This loop has no row counter, because the join to the client set already limits the
            ' addresses to the selected clients.
            While cmAddressSelect1.HasMoreRows
                m_ClientGUID = dsDefault.Db.GetGuidNE(AddressSelect1, 0, m__ClientGUIDIsNull)
                m_AddressGUID = dsDefault.Db.GetGuidNE(AddressSelect1, 1, m__AddressGUIDIsNull)
                m_AddressLine1 = dsDefault.Db.GetString(AddressSelect1, 2, m__AddressLine1IsNull)
                m_AddressLine2 = dsDefault.Db.GetString(AddressSelect1, 3, m__AddressLine2IsNull)
                m_Postcode = dsDefault.Db.GetString(AddressSelect1, 4, m__PostcodeIsNull)
                m_Suburb = dsDefault.Db.GetString(AddressSelect1, 5, m__SuburbIsNull)
                m_StateRegion = dsDefault.Db.GetString(AddressSelect1, 6, m__StateRegionIsNull)
                m_PostcodeGUID = dsDefault.Db.GetGuidNE(AddressSelect1, 7, m__PostcodeGUIDIsNull)
                m_StateID = dsDefault.Db.GetInt32(AddressSelect1, 8, m__StateIDIsNull)
                m_Postcode = dsDefault.Db.GetString(AddressSelect1, 4, m__PostcodeIsNull)
                m_Suburb = dsDefault.Db.GetString(AddressSelect1, 5, m__SuburbIsNull)
                m_StateID = dsDefault.Db.GetInt32(AddressSelect1, 8, m__StateIDIsNull)
                m_StateRegion = dsDefault.Db.GetString(AddressSelect1, 6, m__StateRegionIsNull)

                ' Only the address text columns and the owning ClientGUID are copied into the row.
                rowAddress = dpClientLetterDataSet.Address.NewAddressRow
                rowAddress("AddressGUID") = IIf(m__AddressGUIDIsNull, DBNull.Value, m_AddressGUID)
                rowAddress("AddressLine1") = IIf(m__AddressLine1IsNull, DBNull.Value, m_AddressLine1)
                rowAddress("AddressLine2") = IIf(m__AddressLine2IsNull, DBNull.Value, m_AddressLine2)
                rowAddress("Postcode") = IIf(m__PostcodeIsNull, DBNull.Value, m_Postcode)
                rowAddress("Suburb") = IIf(m__SuburbIsNull, DBNull.Value, m_Suburb)
                rowAddress("StateRegion") = IIf(m__StateRegionIsNull, DBNull.Value, m_StateRegion)
                ' ClientGUID links the address row to its client row. It is set through the typed
                ' property, not through the null check the other columns use.
                rowAddress.ClientGUID = m_ClientGUID
                AddRowAddress()
                cmAddressSelect1.HasMoreRows = AddressSelect1.Read
            End While
            ' The reader is closed before the Email command runs on the same connection.
            AddressSelect1.Close()
            ' The where string is reset so the Email query adds no condition beyond the client
            ' set.
            m_WhereString4 = ""
            If maxRows >= 0 Then
                If startRow = 0 Then
                    ' Same TOP client-GUID subquery as for addresses, ranked by ClientGUID under
                    ' the same filter.
                    m_SubSelTopString32 = "(SELECT TOP " & _
                    maxRows.ToString & _
                    " TM1.[ClientGUID] " & _
                    " FROM [Client]  TM1 " & _
                    m_WhereString & _
                    " ORDER BY TM1.[ClientGUID] )"
                    ' Email has no lookup join, so every email belonging to a selected client is
                    ' returned, sorted by ClientGUID.
                    scmdbuf = "SELECT T1.[ClientGUID], T1.[EmailGUID], T1.[EmailAddress]," & _
                    " T1.[PrimaryEmail]" & _
                    " FROM ([Email] T1" & _
                    " INNER JOIN " & _
                    " " & _
                    m_SubSelTopString32 & "" & _
                    "  TMX ON TMX.[ClientGUID] = T1.[ClientGUID])" & _
                    m_WhereString4 & _
                    " ORDER BY T1.[ClientGUID]"
                Else ' Boundary condition
                    ' Boundary page of client GUIDs for emails, built the same way as for
                    ' addresses.
                    scmdbuf = "( SELECT * FROM ( SELECT TM1.[ClientGUID], ROW_NUMBER() OVER  (  ORDER BY TM1.[ClientGUID]  ) AS DK_PAGENUM  " &
                    " FROM [Client]  TM1  " &
                    m_WhereString & _
                    " ) AS DK_PAGE WHERE DK_PAGENUM BETWEEN " & (startRow + 1).ToString & " AND " & (startRow + maxRows).ToString & ")"
                    m_SubSelTopString32 = scmdbuf
                    scmdbuf = "SELECT T1.[ClientGUID], T1.[EmailGUID], T1.[EmailAddress]," & _
                    " T1.[PrimaryEmail]" & _
                    " FROM ([Email] T1" & _
                    " INNER JOIN " & _
                    " " & _
                    m_SubSelTopString32 & "" & _
                    "  TMX ON TMX.[ClientGUID] = T1.[ClientGUID])" & _
                    m_WhereString4 & _
                    " ORDER BY T1.[ClientGUID]"
                End If
            Else
                ' As with addresses, m_WhereString4 is empty at this point, so sWhereSep stays
                ' empty and only m_WhereString filters the joined Client rows.
                If String.Compare(m_WhereString4.TrimEnd(New Char() {" "c}), "".TrimEnd(New Char() {" "c}), False, System.Globalization.CultureInfo.CurrentCulture) = 0 Then
                    sWhereSep = ""
                Else
                    sWhereSep = ""
                    If String.Compare(m_WhereString.TrimEnd(New Char() {" "c}), "".TrimEnd(New Char() {" "c}), False, System.Globalization.CultureInfo.CurrentCulture) <> 0 Then
                        sWhereSep = " AND "
                    Else
                        sWhereSep = " WHERE "
                    End If
                    m_WhereString4 = m_WhereString4.Substring(7)
                End If
                m_SubSelTopString32 = "[Client]"
                scmdbuf = "SELECT T1.[ClientGUID], T1.[EmailGUID], T1.[EmailAddress]," & _
                " T1.[PrimaryEmail]" & _
                " FROM ([Email] T1" & _
                " INNER JOIN " & _
                " " & _
                m_SubSelTopString32 & "" & _
                "  TM1 ON TM1.[ClientGUID] = T1.[ClientGUID])" & _
                m_WhereString & _
                " " & _
                sWhereSep & " " & _
                m_WhereString4 & _
                " ORDER BY T1.[ClientGUID] "
            End If

            ' Binds the same client GUID as the earlier queries.
            cmEmailSelect1 = connDefault.GetCommand(scmdbuf, False)
            If cmEmailSelect1.IDbCommand.Parameters.Count = 0 Then
                cmEmailSelect1.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ClientGUID", DbType.Guid))
            End If
            cmEmailSelect1.SetParameter(0, AV8ClientG)
            cmEmailSelect1.ErrorMask = cmEmailSelect1.ErrorMask Or CType(1, ErrorMask)

            EmailSelect1 = cmEmailSelect1.FetchData
            While cmEmailSelect1.HasMoreRows
                m_ClientGUID = dsDefault.Db.GetGuidNE(EmailSelect1, 0, m__ClientGUIDIsNull)
                m_EmailGUID = dsDefault.Db.GetGuidNE(EmailSelect1, 1, m__EmailGUIDIsNull)
                m_EmailAddress = dsDefault.Db.GetStringNE(EmailSelect1, 2, m__EmailAddressIsNull)
                m_PrimaryEmail = dsDefault.Db.GetBoolean(EmailSelect1, 3, m__PrimaryEmailIsNull)
                ' Each email row stores its GUID, address and primary flag, plus the owning
                ' ClientGUID set below.
                rowEmail = dpClientLetterDataSet.Email.NewEmailRow
                rowEmail("EmailGUID") = IIf(m__EmailGUIDIsNull, DBNull.Value, m_EmailGUID)
                rowEmail("EmailAddress") = IIf(m__EmailAddressIsNull, DBNull.Value, m_EmailAddress)
                rowEmail("PrimaryEmail") = IIf(m__PrimaryEmailIsNull, DBNull.Value, m_PrimaryEmail)
                rowEmail.ClientGUID = m_ClientGUID
                AddRowEmail()
                cmEmailSelect1.HasMoreRows = EmailSelect1.Read
            End While
            ' The reader is closed before the Phone command runs.
            EmailSelect1.Close()
            ' The where string is reset so the Phone query adds no condition beyond the client
            ' set.
            m_WhereString3 = ""
            If maxRows >= 0 Then
                If startRow = 0 Then
                    ' Same TOP client-GUID subquery again, this time feeding the Phone query.
                    m_SubSelTopString54 = "(SELECT TOP " & _
                    maxRows.ToString & _
                    " TM1.[ClientGUID] " & _
                    " FROM [Client]  TM1 " & _
                    m_WhereString & _
                    " ORDER BY TM1.[ClientGUID] )"
                    ' The INNER JOIN to PhoneType drops any phone whose PhoneTypeGUID has no
                    ' matching type. The PhoneType text stored in the row comes from that lookup.
                    scmdbuf = "SELECT T1.[ClientGUID], T1.[PhoneGUID], T1.[PhoneNo]," & _
                    " T1.[PhoneExtension]," & _
                    " T2.[PhoneType]," & _
                    " T1.[PrimaryPhone]," & _
                    " T1.[PhoneTypeGUID]" & _
                    " FROM (([Phone] T1" & _
                    " INNER JOIN [PhoneType] T2 ON T2.[PhoneTypeGUID] = T1.[PhoneTypeGUID]) INNER JOIN " & _
                    " " & _
                    m_SubSelTopString54 & "" & _
                    "  TMX ON TMX.[ClientGUID] = T1.[ClientGUID])" & _
                    m_WhereString3 & _
                    " ORDER BY T1.[ClientGUID]"
                Else ' Boundary condition
                    ' Boundary page of client GUIDs for phones, built the same way as for
                    ' addresses and emails.
                    scmdbuf = "( SELECT * FROM ( SELECT TM1.[ClientGUID], ROW_NUMBER() OVER  (  ORDER BY TM1.[ClientGUID]  ) AS DK_PAGENUM  " &
                    " FROM [Client]  TM1  " &
                    m_WhereString & _
                    " ) AS DK_PAGE WHERE DK_PAGENUM BETWEEN " & (startRow + 1).ToString & " AND " & (startRow + maxRows).ToString & ")"
                    m_SubSelTopString54 = scmdbuf
                    scmdbuf = "SELECT T1.[ClientGUID], T1.[PhoneGUID], T1.[PhoneNo]," & _
                    " T1.[PhoneExtension]," & _
                    " T2.[PhoneType]," & _
                    " T1.[PrimaryPhone]," & _
                    " T1.[PhoneTypeGUID]" & _
                    " FROM (([Phone] T1" & _
                    " INNER JOIN [PhoneType] T2 ON T2.[PhoneTypeGUID] = T1.[PhoneTypeGUID]) INNER JOIN " & _
                    " " & _
                    m_SubSelTopString54 & "" & _
                    "  TMX ON TMX.[ClientGUID] = T1.[ClientGUID])" & _
                    m_WhereString3 & _
                    " ORDER BY T1.[ClientGUID]"
                End If
            Else
                ' m_WhereString3 is empty here, so this first branch is taken, sWhereSep stays
                ' empty, and the joined Client rows are filtered by m_WhereString alone.
                If String.Compare(m_WhereString3.TrimEnd(New Char() {" "c}), "".TrimEnd(New Char() {" "c}), False, System.Globalization.CultureInfo.CurrentCulture) = 0 Then
                    sWhereSep = ""
                Else
                    sWhereSep = ""
                    If String.Compare(m_WhereString.TrimEnd(New Char() {" "c}), "".TrimEnd(New Char() {" "c}), False, System.Globalization.CultureInfo.CurrentCulture) <> 0 Then
                        sWhereSep = " AND "
                    Else
                        sWhereSep = " WHERE "
                    End If
                    m_WhereString3 = m_WhereString3.Substring(7)
                End If
                m_SubSelTopString54 = "[Client]"
                scmdbuf = "SELECT T1.[ClientGUID], T1.[PhoneGUID], T1.[PhoneNo]," & _
                " T1.[PhoneExtension]," & _
                " T2.[PhoneType]," & _
                " T1.[PrimaryPhone]," & _
                " T1.[PhoneTypeGUID]" & _
                " FROM (([Phone] T1" & _
                " INNER JOIN [PhoneType] T2 ON T2.[PhoneTypeGUID] = T1.[PhoneTypeGUID]) INNER JOIN " & _
                " " & _
                m_SubSelTopString54 & "" & _
                "  TM1 ON TM1.[ClientGUID] = T1.[ClientGUID])" & _
                m_WhereString & _
                " " & _
                sWhereSep & " " & _
                m_WhereString3 & _
                " ORDER BY T1.[ClientGUID] "
            End If

            ' Binds the same client GUID as the other three queries.
            cmPhoneSelect1 = connDefault.GetCommand(scmdbuf, False)
            If cmPhoneSelect1.IDbCommand.Parameters.Count = 0 Then
                cmPhoneSelect1.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ClientGUID", DbType.Guid))
            End If
            cmPhoneSelect1.SetParameter(0, AV8ClientG)
            cmPhoneSelect1.ErrorMask = cmPhoneSelect1.ErrorMask Or CType(1, ErrorMask)

            PhoneSelect1 = cmPhoneSelect1.FetchData
            While cmPhoneSelect1.HasMoreRows
                m_ClientGUID = dsDefault.Db.GetGuidNE(PhoneSelect1, 0, m__ClientGUIDIsNull)
                m_PhoneGUID = dsDefault.Db.GetGuidNE(PhoneSelect1, 1, m__PhoneGUIDIsNull)
                m_PhoneNo = dsDefault.Db.GetString(PhoneSelect1, 2, m__PhoneNoIsNull)
                m_PhoneExtension = dsDefault.Db.GetString(PhoneSelect1, 3, m__PhoneExtensionIsNull)
                m_PhoneType = dsDefault.Db.GetString(PhoneSelect1, 4, m__PhoneTypeIsNull)
                m_PrimaryPhone = dsDefault.Db.GetBoolean(PhoneSelect1, 5, m__PrimaryPhoneIsNull)
                m_PhoneTypeGUID = dsDefault.Db.GetGuidNE(PhoneSelect1, 6, m__PhoneTypeGUIDIsNull)
                m_PhoneType = dsDefault.Db.GetString(PhoneSelect1, 4, m__PhoneTypeIsNull)

                ' Each phone row stores the number, extension, type text and primary flag, plus
                ' the owning ClientGUID set below.
                rowPhone = dpClientLetterDataSet.Phone.NewPhoneRow
                rowPhone("PhoneGUID") = IIf(m__PhoneGUIDIsNull, DBNull.Value, m_PhoneGUID)
                rowPhone("PhoneNo") = IIf(m__PhoneNoIsNull, DBNull.Value, m_PhoneNo)
                rowPhone("PhoneExtension") = IIf(m__PhoneExtensionIsNull, DBNull.Value, m_PhoneExtension)
                rowPhone("PhoneType") = IIf(m__PhoneTypeIsNull, DBNull.Value, m_PhoneType)
                rowPhone("PrimaryPhone") = IIf(m__PrimaryPhoneIsNull, DBNull.Value, m_PrimaryPhone)
                rowPhone.ClientGUID = m_ClientGUID
                AddRowPhone()
                cmPhoneSelect1.HasMoreRows = PhoneSelect1.Read
            End While
            ' The last reader is closed, so all four result sets are released before Cleanup runs.
            PhoneSelect1.Close()
            ' Disposes the DataStore once all four readers are closed.
            Cleanup()
        End Sub
        '
        ' Clean up (DataSet).

        Protected Sub Cleanup()
            ' Disposes dsDefault. It is called here, at the end of executePrivate, and in the
            ' Finally blocks of the Fill, FillPage and GetRecordCount overloads.
            dsDefault.Dispose()
        End Sub

#End Region

#Region " AddRow Methods dpClientLetterDataDataAdapter"
        ''' <summary>
        ''' Adds the phone row and accepts it, so it is Unchanged and GetChanges on the dataset does
        ''' not report loaded rows.
        ''' </summary>
        Private Sub AddRowPhone()
            dpClientLetterDataSet.Phone.AddPhoneRow(rowPhone)
            rowPhone.AcceptChanges()
        End Sub

        ''' <summary>
        ''' Setting the filter stores the raw text and the form produced by
        ''' QueryHelper.AddFilterString. The processed text is spliced into the WHERE clause the
        ''' next time a fill or count runs.
        ''' </summary>
        Public Property Filter() As String Implements IdpClientLetterDataDataAdapter.Filter
            Get
                Return filterCondition
            End Get
            Set(ByVal value As String)
                filterCondition = value
                filterString = QueryHelper.AddFilterString(filterCondition)
            End Set
        End Property

        ''' <summary>
        ''' Adds the email row and accepts it, leaving it Unchanged.
        ''' </summary>
        Private Sub AddRowEmail()
            dpClientLetterDataSet.Email.AddEmailRow(rowEmail)
            rowEmail.AcceptChanges()
        End Sub

        ''' <summary>
        ''' Adds the address row and accepts it, leaving it Unchanged.
        ''' </summary>
        Private Sub AddRowAddress()
            dpClientLetterDataSet.Address.AddAddressRow(rowAddress)
            rowAddress.AcceptChanges()
        End Sub

        ''' <summary>
        ''' Adds the client row and accepts it, leaving it Unchanged.
        ''' </summary>
        Private Sub AddRowClient()
            dpClientLetterDataSet.Client.AddClientRow(rowClient)
            rowClient.AcceptChanges()
        End Sub

#End Region

#Region " InitOrder Client Methods dpClientLetterDataDataAdapter"
        ''' <summary>
        ''' Replaces Order with a single ascending ClientGUID term, which produces " ORDER BY
        ''' TM1.[ClientGUID]".
        ''' </summary>
        Private Sub Init_order_Client()
            Order = New ArrayList
            Order.Add(New OrderAttribute(Attribute.ClientGUID, True))
        End Sub

#End Region

#Region " Attribute members dpClientLetterDataDataAdapter"

        ' Maps Attributes to table names
        Shared attributeNames() As String = {"TM1.[ClientGUID]", "TM1.[FirstName]", "TM1.[LastName]", "TM1.[Gender]", "TM1.[DateOfBirth]", "TM1.[Notes]", "TM1.[OccupationGUID]", "T5.[Occupation]", "TM1.[HealthFundGUID]", "T4.[HealthFund]", "TM1.[HealthFundMemberID]", "TM1.[MedicareNo]", "TM1.[MedicareExpiry]", "TM1.[SMS_Reminder]", "TM1.[Email_Reminder]", "TM1.[Phone_Reminder]", "TM1.[ClientTitleGUID]", "T3.[Title]", "TM1.[PreferredPaymentTypeGUID]", "T2.[PaymentType]", "TM1.[Deceased]", "TM1.[PrivacyFormSigned]", "TM1.[OccupationDetails]", "TM1.[FriendlyClientID]", "TM1.[PreferredName]"}

        ' Get Attribute Name
        Public Shared Function GetAttributeName(ByVal attribute As Attribute) As String
            ' Indexes attributeNames by the enum's ordinal. A value outside 0 to 24 raises
            ' IndexOutOfRangeException.
            Return attributeNames(attribute)
        End Function

        ''' <summary>
        ''' Runs at the start of each typed Fill and FillPage. It resets every read field and flag
        ''' so that no value from a previous call leaks into new rows.
        ''' </summary>
        Private Sub Initialize()

            ' Both resource managers are refreshed on every call. Tables is loaded from the
            ' executing assembly.
            defaultResourceManager = Deklarit.Utils.ResourceManager.Instance
            resourceManagerTables = New System.Resources.ResourceManager("Tables", System.Reflection.Assembly.GetExecutingAssembly)

            ' The GUID is emptied here, and the caller sets it from its argument right after
            ' taking the connection.
            AV8ClientG = System.Guid.Empty
            scmdbuf = ""
            m_WhereString = ""
            m_RecordCount = 0
            sWhereSep = ""
            m__ClientGUIDIsNull = False
            m_ClientGUID = System.Guid.Empty
            m__FirstNameIsNull = False
            m_FirstName = ""
            m__LastNameIsNull = False
            m_LastName = ""
            m__GenderIsNull = False
            m_Gender = ""
            m__DateOfBirthIsNull = False
            m_DateOfBirth = Date.MinValue
            m__NotesIsNull = False
            m_Notes = ""
            m__OccupationGUIDIsNull = False
            m_OccupationGUID = System.Guid.Empty
            m__OccupationIsNull = False
            m_Occupation = ""
            m__HealthFundGUIDIsNull = False
            m_HealthFundGUID = System.Guid.Empty
            m__HealthFundIsNull = False
            m_HealthFund = ""
            m__HealthFundMemberIDIsNull = False
            m_HealthFundMemberID = ""
            m__MedicareNoIsNull = False
            m_MedicareNo = ""
            m__MedicareExpiryIsNull = False
            m_MedicareExpiry = ""
            m__SMS_ReminderIsNull = False
            m_SMS_Reminder = False
            m__Email_ReminderIsNull = False
            m_Email_Reminder = False
            m__Phone_ReminderIsNull = False
            m_Phone_Reminder = False
            m__ClientTitleGUIDIsNull = False
            m_ClientTitleGUID = System.Guid.Empty
            m__ClientTitleIsNull = False
            m_ClientTitle = ""
            m__PreferredPaymentTypeGUIDIsNull = False
            m_PreferredPaymentTypeGUID = System.Guid.Empty
            m__PaymentTypeIsNull = False
            m_PaymentType = ""
            m__DeceasedIsNull = False
            m_Deceased = False
            m__PrivacyFormSignedIsNull = False
            m_PrivacyFormSigned = False
            m__OccupationDetailsIsNull = False
            m_OccupationDetails = ""
            m__FriendlyClientIDIsNull = False
            m_FriendlyClientID = ""
            m__PreferredNameIsNull = False
            m_PreferredName = ""
            m_ClientLastFirstName = ""
            m_ClientFirstLastName = ""
            m_ClientAge = 0
            m_SubSelTopString3 = ""
            m_WhereString5 = ""
            whereFixed = False
            m__AddressGUIDIsNull = False
            m_AddressGUID = System.Guid.Empty
            m__AddressLine1IsNull = False
            m_AddressLine1 = ""
            m__AddressLine2IsNull = False
            m_AddressLine2 = ""
            m__PostcodeIsNull = False
            m_Postcode = ""
            m__SuburbIsNull = False
            m_Suburb = ""
            m__StateRegionIsNull = False
            m_StateRegion = ""
            m__PostcodeGUIDIsNull = False
            m_PostcodeGUID = System.Guid.Empty
            m__StateIDIsNull = False
            m_StateID = 0
            m_SubSelTopString32 = ""
            m_WhereString4 = ""
            m__EmailGUIDIsNull = False
            m_EmailGUID = System.Guid.Empty
            m__EmailAddressIsNull = False
            m_EmailAddress = ""
            m__PrimaryEmailIsNull = False
            m_PrimaryEmail = False
            m_SubSelTopString54 = ""
            m_WhereString3 = ""
            m__PhoneGUIDIsNull = False
            m_PhoneGUID = System.Guid.Empty
            m__PhoneNoIsNull = False
            m_PhoneNo = ""
            m__PhoneExtensionIsNull = False
            m_PhoneExtension = ""
            m__PhoneTypeIsNull = False
            m_PhoneType = ""
            m__PrimaryPhoneIsNull = False
            m_PrimaryPhone = False
            m__PhoneTypeGUIDIsNull = False
            m_PhoneTypeGUID = System.Guid.Empty
            ' A transaction is taken from the thread's named data slot only when none is set. Once
            ' taken, it stays in daCurrentTransaction for later calls on this adapter.
            If (Transaction Is Nothing) Then

                Transaction = CType(System.Threading.Thread.GetData(System.Threading.Thread.GetNamedDataSlot(DeklaritTransaction.TransactionSlotName)), IDbTransaction)
            End If
        End Sub


#End Region

#Region " DataStore Members dpClientLetterDataDataAdapter"

        ''' <summary>
        ''' Created once in the constructor. Every connection and parameter in this class comes from
        ''' it, and Cleanup disposes it.
        ''' </summary>
        Private dsDefault As Deklarit.Data.DataStore
#Region " Resource managers Members dpClientLetterDataDataAdapter"
        Private defaultResourceManager As System.Resources.ResourceManager
        Private resourceManagerTables As System.Resources.ResourceManager
#End Region
#Region " Connection Members dpClientLetterDataDataAdapter"

        ''' <summary>
        ''' Set by Fill, FillPage and GetInternalRecordCount, and used to create every command.
        ''' </summary>
        Private connDefault As Deklarit.Data.ReadWriteConnection

#End Region

#Region " Command Members dpClientLetterDataDataAdapter"
        'READ WRITE command members
        Private cmClientSelect1 As Deklarit.Data.ReadWriteCommand
        ''' <summary>
        ''' Command and reader pairs: ClientSelect1 runs the count, ClientSelect2 the client rows,
        ''' and the Address, Email and Phone pairs the child rows.
        ''' </summary>
        Private ClientSelect1 As IDataReader
        Private cmClientSelect2 As Deklarit.Data.ReadWriteCommand
        Private ClientSelect2 As IDataReader
        Private cmAddressSelect1 As Deklarit.Data.ReadWriteCommand
        Private AddressSelect1 As IDataReader
        Private cmEmailSelect1 As Deklarit.Data.ReadWriteCommand
        Private EmailSelect1 As IDataReader
        Private cmPhoneSelect1 As Deklarit.Data.ReadWriteCommand
        Private PhoneSelect1 As IDataReader
#End Region

#End Region
    End Class 'dpClientLetterDataDataAdapter
#End Region

End Namespace
