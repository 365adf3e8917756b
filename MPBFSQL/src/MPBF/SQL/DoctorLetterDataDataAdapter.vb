' Loads the appointment matching one GUID from SQL Server into the Appointments table of a typed
' DoctorLetterDataDataSet. The query joins the appointment to its client, users, titles, location
' and postcode. Every Fill and FillPage overload ends in a GUID-taking version, which runs these
' steps in order: Initialize resets the row buffers and picks up the thread's transaction, a
' connection is opened, the GUID and order strings are stored, then executePrivate builds a
' SELECT, reads each row into the m_ fields and copies them into a new dataset row. The order
' list, filter string and fill parameter array persist between calls, so the GUID-less overloads
' reuse the last GUID. Update is refused, so the adapter only reads, and GetRecordCount runs a
' COUNT(*) over the same joins.
Option Strict Off
Option Explicit On

Imports System
Imports System.Collections
Imports System.Data
Imports System.Data.SqlTypes
Imports Deklarit.Data
Imports Deklarit.Utils

Namespace MPBF.SQL

    ''' <summary>
    ''' Read-only IDataAdapter for the appointment join: it fills rows but never writes them back.
    ''' </summary>
    Public Class DoctorLetterDataDataAdapter
        Implements IDataAdapter
        Implements IDoctorLetterDataDataAdapter

        ''' <summary>
        ''' Target dataset for the current fill; executePrivate and AddRowAppointments add rows to
        ''' its Appointments table.
        ''' </summary>
        Private DoctorLetterDataSet As DoctorLetterDataDataSet

        ''' <summary>
        ''' Used by each connection request; if it is still Nothing, Initialize fills it from the
        ''' thread's named data slot.
        ''' </summary>
        Private daCurrentTransaction As IDbTransaction

        ''' <summary>
        ''' Filter text as the caller set it; filterString holds the form that is actually placed
        ''' after WHERE.
        ''' </summary>
        Private filterCondition As String

        Private filterString As String
        Private filterStringCond As String
        ''' <summary>
        ''' Both order strings are rebuilt from orderArray on every Fill and FillPage call, so
        ''' changes to Order made after construction take effect.
        ''' </summary>
        Private orderString As String
        Private reverseOrderString As String

        ''' <summary>
        ''' List of OrderAttribute objects; GetOrderString turns its positions into ORDER BY terms
        ''' in list order.
        ''' </summary>
        Private orderArray As ArrayList

        ''' <summary>
        ''' One-element array holding the AppointmentGUID parameter; it keeps the last GUID so the
        ''' GUID-less Fill overloads can reuse it.
        ''' </summary>
        Private fillDataParameters() As System.Data.Common.DbParameter

        Private rowAppointments As DoctorLetterDataDataSet.AppointmentsRow
        Private m_RecordCount As Integer
        Private m_LabelID As Integer
        Private m_ClientLastUpdatedBy As Integer
        Private m_PractitionerID As Integer
        ''' <summary>
        ''' The SQL text last built by executePrivate or GetInternalRecordCount, overwritten on each
        ''' query.
        ''' </summary>
        Dim scmdbuf As String
        Dim m_WhereString As String
        Dim sWhereSep As String
        Private m_AppointmentStartTime As Date
        Private m_AppointmentDate As Date
        ''' <summary>
        ''' One IsNull flag per column; each flag is passed with its column read, and row building
        ''' tests it to choose DBNull over the buffered value.
        ''' </summary>
        Private m__AppointmentGUIDIsNull As Boolean
        Private m__AppointmentStartTimeIsNull As Boolean
        Private m__AppointmentDateIsNull As Boolean
        Private m__PractitionerFirstNameIsNull As Boolean
        Private m__PractitionerLastNameIsNull As Boolean
        Private m__PractitionerTitleGUIDIsNull As Boolean
        Private m__TitleIsNull As Boolean
        Private m__LabelIDIsNull As Boolean
        Private m__LocationIsNull As Boolean
        Private m__LocationAddressLine1IsNull As Boolean
        Private m__LocationAddressLine2IsNull As Boolean
        Private m__PostcodeGUIDIsNull As Boolean
        Private m__PostcodeIsNull As Boolean
        Private m__LocationPhoneIsNull As Boolean
        Private m__LocationEmailIsNull As Boolean
        Private m__LocationFaxIsNull As Boolean
        Private m__SuburbIsNull As Boolean
        Private m__ClientGUIDIsNull As Boolean
        Private m__ClientLastUpdatedByIsNull As Boolean
        Private m__UserTitleGUIDIsNull As Boolean
        Private m__PractitionerIDIsNull As Boolean
        Private m_PractitionerFirstName As String
        Private m_PractitionerLastName As String
        Private m_Title As String
        Private m_Location As String
        Private m_LocationAddressLine1 As String
        Private m_LocationAddressLine2 As String
        Private m_Postcode As String
        Private m_LocationPhone As String
        Private m_LocationEmail As String
        Private m_LocationFax As String
        Private m_Suburb As String
        Private m_PractitionerFullName As String
        Dim AV8Appoint As Guid
        Private m_AppointmentGUID As System.Guid
        Private m_PractitionerTitleGUID As System.Guid
        Private m_PostcodeGUID As System.Guid
        Private m_ClientGUID As System.Guid
        Private m_UserTitleGUID As System.Guid
        ''' <summary>
        ''' Deklarit data store created once in the constructor; it hands out connections and
        ''' parameters, and Cleanup disposes it.
        ''' </summary>
        Private dsDefault As DataStore
        Private resourceManager As System.Resources.ResourceManager
        Private resourceManagerTables As System.Resources.ResourceManager
        Private connDefault As ReadWriteConnection
        ''' <summary>
        ''' Select1 serves the record count and Select2 serves the fill; each keeps its own command
        ''' and reader.
        ''' </summary>
        Private cmAppointmentsSelect1 As ReadWriteCommand
        Private AppointmentsSelect1 As IDataReader
        Private cmAppointmentsSelect2 As ReadWriteCommand
        Private AppointmentsSelect2 As IDataReader

        ''' <summary>
        ''' SQL column text indexed by the Attribute enum value, so its 17 entries must stay in the
        ''' same order as the 17 enum members.
        ''' </summary>
        Private Shared attributeNames() As String = { _
        "TM1.[AppointmentGUID]", _
        "TM1.[AppointmentStartTime]", _
        "TM1.[AppointmentDate]", _
        "T5.[UserFirstname]", _
        "T5.[UserLastName]", _
        "T5.[UserTitleGUID]", _
        "T4.[Title]", _
        "TM1.[LabelID]", _
        "T6.[Location]", _
        "T6.[LocationAddressLine1]", _
        "T6.[LocationAddressLine2]", _
        "T6.[PostcodeGUID]", _
        "T7.[Postcode]", _
        "T6.[LocationPhone]", _
        "T6.[LocationEmail]", _
        "T6.[LocationFax]", _
        "T7.[Suburb]"}

        ''' <summary>
        ''' Sortable columns; each member's numeric value is its position in attributeNames.
        ''' </summary>
        Public Enum Attribute
            AppointmentGUID
            AppointmentStartTime
            AppointmentDate
            PractitionerFirstName
            PractitionerLastName
            PractitionerTitleGUID
            Title
            LabelID
            Location
            LocationAddressLine1
            LocationAddressLine2
            PostcodeGUID
            Postcode
            LocationPhone
            LocationEmail
            LocationFax
            Suburb
        End Enum

        ''' <summary>
        ''' One ORDER BY term: the enum member, its direction, and the column text looked up from
        ''' attributeNames when the term is constructed.
        ''' </summary>
        Public Class OrderAttribute
            Public OrderAttributeName As Attribute
            Public OrderAttributeAscending As Boolean
            Public OrderAttributeString As String

            Sub New(ByVal orderAttributeName As Attribute, ByVal orderAttributeAscending As Boolean)
                Me.OrderAttributeName = orderAttributeName
                Me.OrderAttributeAscending = orderAttributeAscending
                Me.OrderAttributeString = attributeNames(OrderAttributeName)
            End Sub

            ''' <summary>
            ''' Same as the two-argument form with ascending fixed to True.
            ''' </summary>
            Sub New(ByVal orderAttributeName As Attribute)
                Me.OrderAttributeName = orderAttributeName
                Me.OrderAttributeAscending = True
                Me.OrderAttributeString = attributeNames(OrderAttributeName)
            End Sub
        End Class

        ''' <summary>
        ''' Sets up the data store and a default sort, so Order is never Nothing after construction.
        ''' </summary>
        Public Sub New()
            MyBase.New()

            ' SQL Server 2005 handler over the System.Data.SqlClient provider, using the
            ' configured connection string and the same thread slot name that Initialize reads the
            ' transaction from.
            dsDefault = New DataStore(New SqlServer2005Handler, _
                        "System.Data.SqlClient", _
                        Configuration.ConnectionString, _
                        DeklaritTransaction.TransactionSlotName)

            ' The default order must exist before GetOrderString runs on the next lines, because
            ' GetOrderString reads ListOrder.Count.
            Me.Init_order_Appointments()
            orderString = GetOrderString(Me.Order, True)
            reverseOrderString = GetOrderString(Me.Order, False)
        End Sub

        Public Property Transaction() As IDbTransaction
            Get
                Transaction = daCurrentTransaction
            End Get
            Set(ByVal value As IDbTransaction)
                daCurrentTransaction = value
            End Set
        End Property

        Public Property Order() As ArrayList
            Get
                Order = orderArray
            End Get
            Set(ByVal value As ArrayList)
                orderArray = value
            End Set
        End Property

        ''' <summary>
        ''' Builds an ORDER BY clause from the list. With [AppointmentGUID ascending], True gives "
        ''' ORDER BY  TM1.[AppointmentGUID]" and False gives " ORDER BY  TM1.[AppointmentGUID]
        ''' DESC". An empty list gives "".
        ''' </summary>
        Public Shared Function GetOrderString(ByVal ListOrder As ArrayList, ByVal AscendingOrder As Boolean) As String
            Dim s As String = ""
            Dim sep As String = ""
            Dim oa As OrderAttribute

            ' The ORDER BY keyword is added only before the first term; an empty list leaves sep
            ' empty and the loop never runs.
            If ListOrder.Count > 0 Then
                sep = " ORDER BY "
            End If

            For Each oa In ListOrder
                ' A term's direction is kept when its flag equals AscendingOrder and flipped
                ' otherwise, so passing False reverses every term; a descending term then comes
                ' out with no DESC.
                If oa.OrderAttributeAscending = AscendingOrder Then
                    s = s + sep + " " + oa.OrderAttributeString
                Else
                    s = s + sep + " " + oa.OrderAttributeString + " DESC"
                End If
                ' Every term after the first is joined with a comma.
                sep = ", "
            Next oa
            GetOrderString = s
        End Function

        ''' <summary>
        ''' Fixed at Passthrough; assignments are ignored because this adapter does no column
        ''' mapping.
        ''' </summary>
        Public Property MissingMappingAction() As System.Data.MissingMappingAction Implements System.Data.IDataAdapter.MissingMappingAction
            Get
                Return System.Data.MissingMappingAction.Passthrough 'De default
            End Get
            Set(ByVal Value As System.Data.MissingMappingAction)
                'Do nothing
            End Set
        End Property

        ''' <summary>
        ''' Fixed at Ignore; assignments are ignored because the typed dataset already defines the
        ''' schema.
        ''' </summary>
        Public Property MissingSchemaAction() As System.Data.MissingSchemaAction Implements System.Data.IDataAdapter.MissingSchemaAction
            Get
                Return System.Data.MissingSchemaAction.Ignore 'De default
            End Get
            Set(ByVal Value As System.Data.MissingSchemaAction)
                'Do nothing
            End Set
        End Property

        ''' <summary>
        ''' Returns a fresh empty collection on each access, so mappings added to it are not kept.
        ''' </summary>
        Public ReadOnly Property TableMappings() As ITableMappingCollection Implements System.Data.IDataAdapter.TableMappings
            Get
                Return New System.Data.Common.DataTableMappingCollection
            End Get
        End Property

        ''' <summary>
        ''' Reads no schema from the database and ignores schemaType; it only copies the dataset's
        ''' existing tables into an array. An empty dataset gives ReDim tables(-1), a zero-length
        ''' array.
        ''' </summary>
        Public Overridable Function FillSchema(ByVal dataSet As DataSet, ByVal schemaType As System.Data.SchemaType) As System.Data.DataTable() Implements System.Data.IDataAdapter.FillSchema
            Dim tables() As System.Data.DataTable
            ReDim tables(dataSet.Tables.Count - 1)
            dataSet.Tables.CopyTo(tables, 0)
            Return tables
        End Function

        ''' <summary>
        ''' Writing is not supported; any call throws.
        ''' </summary>
        Public Overridable Function Update(ByVal dataSet As System.Data.DataSet) As Integer Implements System.Data.IDataAdapter.Update
            Throw New System.InvalidOperationException
        End Function

        ''' <summary>
        ''' Creates the AppointmentGUID parameter on the first call and returns the same cached
        ''' array afterwards.
        ''' </summary>
        Public Overridable Function GetFillParameters() As System.Data.IDataParameter() Implements System.Data.IDataAdapter.GetFillParameters
            If fillDataParameters Is Nothing Then
                ' Built through the SqlClient provider factory, so the parameter is a
                ' provider-specific DbParameter typed as Guid.
                Dim DbProvider As System.Data.Common.DbProviderFactory = System.Data.Common.DbProviderFactories.GetFactory("System.Data.SqlClient")
                Dim param As System.Data.Common.DbParameter

                param = DbProvider.CreateParameter

                param.ParameterName = "AppointmentGUID"
                param.DbType = System.Data.DbType.Guid

                fillDataParameters = New System.Data.Common.DbParameter() {param}
            End If
            Return fillDataParameters
        End Function

        Private Sub SetFillParameters(ByVal appointmentGUID As System.Guid)
            If fillDataParameters Is Nothing Then
                GetFillParameters()
            End If
            ' Storing the GUID here lets Fill(dataSet) and FillPage(dataSet, start, max) repeat
            ' the last lookup without a GUID argument.
            fillDataParameters(0).Value = appointmentGUID
        End Sub

        Public Overridable Function Fill(ByVal dataSet As DoctorLetterDataDataSet, ByVal appointmentGUID As System.Guid) As Integer Implements IDoctorLetterDataDataAdapter.Fill
            ' Initialize must run first. It clears AV8Appoint and takes the transaction from the
            ' thread slot, and the connection below depends on that transaction.
            Initialize()
            Try
                ' The connection joins daCurrentTransaction, which Initialize may have just read
                ' from the thread slot.
                connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
                DoctorLetterDataSet = dataSet
                SetFillParameters(appointmentGUID)
                AV8Appoint = appointmentGUID
                ' Recomputed here rather than trusted from the constructor, since Order may have
                ' been replaced or edited since.
                orderString = GetOrderString(Me.Order, True)
                reverseOrderString = GetOrderString(Me.Order, False)

                ' startRow 0 with maxRows -1 selects the branch that returns every matching row
                ' with no TOP or paging.
                executePrivate(0, -1)
            Finally
                Cleanup()
            End Try
            ' Returns 0 however many rows were loaded.
            Return 0
        End Function

        ''' <summary>
        ''' Same sequence as Fill, except that startRow and maxRows go to executePrivate to choose a
        ''' TOP or ROW_NUMBER query.
        ''' </summary>
        Public Overridable Function FillPage(ByVal dataSet As DoctorLetterDataDataSet, ByVal appointmentGUID As System.Guid, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IDoctorLetterDataDataAdapter.FillPage
            Initialize()
            Try
                connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
                DoctorLetterDataSet = dataSet
                SetFillParameters(appointmentGUID)
                AV8Appoint = appointmentGUID
                orderString = GetOrderString(Me.Order, True)
                reverseOrderString = GetOrderString(Me.Order, False)

                executePrivate(startRow, maxRows)
            Finally
                Cleanup()
            End Try
            Return 0
        End Function

        ''' <summary>
        ''' Counts matching rows without filling the dataset. Filter is applied; Order is not.
        ''' </summary>
        Public Overridable Function GetRecordCount(ByVal appointmentGUID As System.Guid) As Integer Implements IDoctorLetterDataDataAdapter.GetRecordCount
            Try
                SetFillParameters(appointmentGUID)
                ' Unlike Fill, this skips Initialize, so the count runs under whatever Transaction
                ' was already set, either explicitly or by an earlier Fill.
                GetRecordCount = GetInternalRecordCount(appointmentGUID)
            Finally
                Cleanup()
            End Try
        End Function

        Private Function GetInternalRecordCount(ByVal appointmentGUID As System.Guid) As Integer
            Dim strRecordCount As String
            connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
            ' The count query names the appointment table TM1, as the fill does, so Filter fits it.
            ' Order strings are not appended here; a count needs no ORDER BY.
            strRecordCount = " WHERE " + filterString + "  TM1.[AppointmentGUID] = @AppointmentGUID"
            scmdbuf = "SELECT COUNT(*) FROM (((((([Appointments] TM1 INNER JOIN [Client] T2 ON T2.[ClientGUID] = TM1.[ClientGUID]) LEFT JOIN [Users] T3 ON T3.[UserID] = T2.[ClientLastUpdatedBy]) LEFT JOIN [Titles] T4 ON T4.[TitleGUID] = T3.[UserTitleGUID]) INNER JOIN [Users] T5 ON T5.[UserID] = TM1.[PractitionerID]) INNER JOIN [Locations] T6 ON T6.[LocationID] = TM1.[LabelID]) LEFT JOIN [Postcode] T7 ON T7.[PostcodeGUID] = T6.[PostcodeGUID])" + strRecordCount + "  "
            cmAppointmentsSelect1 = connDefault.GetCommand(scmdbuf, False)
            If cmAppointmentsSelect1.IDbCommand.Parameters.Count = 0 Then
                cmAppointmentsSelect1.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@AppointmentGUID", DbType.Guid))
            End If
            cmAppointmentsSelect1.SetParameter(0, appointmentGUID)
            cmAppointmentsSelect1.ErrorMask = cmAppointmentsSelect1.ErrorMask Or ErrorMask.MoreThanOneRowError
            AppointmentsSelect1 = cmAppointmentsSelect1.FetchData()
            ' COUNT(*) returns a value even when nothing matches, and a DBNull is also mapped to
            ' 0.
            If AppointmentsSelect1.IsDBNull(0) Then
                m_RecordCount = 0
            Else
                m_RecordCount = AppointmentsSelect1.GetInt32(0)
            End If
            AppointmentsSelect1.Close()
            Return m_RecordCount
        End Function

        ''' <summary>
        ''' IDataAdapter entry point. A typed dataset is filled directly; any other DataSet is
        ''' filled through a temporary typed set that is then merged into it.
        ''' </summary>
        Public Overridable Function Fill(ByVal dataSet As System.Data.DataSet) As Integer Implements System.Data.IDataAdapter.Fill, IDoctorLetterDataDataAdapter.Fill
            Me.DoctorLetterDataSet = TryCast(dataSet, DoctorLetterDataDataSet)

            If Not Me.DoctorLetterDataSet Is Nothing Then
                Return Me.Fill(Me.DoctorLetterDataSet)
            Else
                ' A plain DataSet lacks the Appointments table, so rows go into a new typed set
                ' first and Merge copies the table and rows across.
                Me.DoctorLetterDataSet = New DoctorLetterDataDataSet
                Me.Fill(Me.DoctorLetterDataSet)
                dataSet.Merge(Me.DoctorLetterDataSet)
                Return 0
            End If
        End Function

        Public Overridable Function FillPage(ByVal dataSet As System.Data.DataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IDoctorLetterDataDataAdapter.FillPage
            Me.DoctorLetterDataSet = TryCast(dataSet, DoctorLetterDataDataSet)

            If Not Me.DoctorLetterDataSet Is Nothing Then
                Return Me.FillPage(Me.DoctorLetterDataSet, startRow, maxRows)
            Else
                Me.DoctorLetterDataSet = New DoctorLetterDataDataSet
                Me.FillPage(Me.DoctorLetterDataSet, startRow, maxRows)
                dataSet.Merge(Me.DoctorLetterDataSet)
                Return 0
            End If
        End Function

        ''' <summary>
        ''' Has no GUID argument, so it reuses the value stored in fillDataParameters by an earlier
        ''' GUID fill or count.
        ''' </summary>
        Public Overridable Function Fill(ByVal dataSet As DoctorLetterDataDataSet) As Integer Implements IDoctorLetterDataDataAdapter.Fill
            If (fillDataParameters IsNot Nothing) Then
                ' The stored value goes back through ToString into a Guid and then into the
                ' GUID-taking Fill.
                Me.Fill(dataSet, New Guid(fillDataParameters(0).Value.ToString))
            Else
                ' Thrown when no fill parameters were ever created, because there is then no GUID
                ' to query by.
                Throw New ArgumentException()
            End If
            Return 0
        End Function

        ''' <summary>
        ''' Paged counterpart of the GUID-less Fill, following the same rule for reusing the stored
        ''' GUID.
        ''' </summary>
        Public Overridable Function FillPage(ByVal dataSet As DoctorLetterDataDataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IDoctorLetterDataDataAdapter.FillPage
            If (fillDataParameters IsNot Nothing) Then
                Me.FillPage(dataSet, New Guid(fillDataParameters(0).Value.ToString), startRow, maxRows)
            Else
                Throw New ArgumentException()
            End If
            Return 0
        End Function

        ''' <summary>
        ''' Picks one of three SELECT forms. maxRows below 0 returns all rows. maxRows of 0 or more
        ''' with startRow 0 uses TOP. maxRows of 0 or more with a positive startRow numbers rows
        ''' with ROW_NUMBER and keeps a window of them. It then streams the result into the dataset.
        ''' </summary>
        Sub executePrivate(ByVal startRow As Integer, ByVal maxRows As Integer)

            ' The filter text sits between WHERE and the appointment condition, so it may refer to
            ' the TM1 and T2 to T7 aliases used in every form below.
            m_WhereString = " WHERE " + filterString + "  TM1.[AppointmentGUID] = @AppointmentGUID"

            If (maxRows >= 0) Then
                ' First page: for example, maxRows 25 produces SELECT TOP 25 ... ORDER BY, and
                ' maxRows 0 produces TOP 0, so no rows are read.
                If (startRow = 0) Then
                    scmdbuf = "SELECT TOP " + maxRows.ToString() + "  TM1.[AppointmentGUID], TM1.[AppointmentStartTime], TM1.[AppointmentDate], T5.[UserFirstname] AS PractitionerFirstName, T5.[UserLastName] AS PractitionerLastName, T5.[UserTitleGUID] AS PractitionerTitleGUID, T4.[Title], TM1.[LabelID] AS LabelID, T6.[Location], T6.[LocationAddressLine1], T6.[LocationAddressLine2], T6.[PostcodeGUID], T7.[Postcode], T6.[LocationPhone], T6.[LocationEmail], T6.[LocationFax], T7.[Suburb]  AS LocationSuburb, TM1.[ClientGUID], T2.[ClientLastUpdatedBy] AS ClientLastUpdatedBy, T3.[UserTitleGUID] AS UserTitleGUID, TM1.[PractitionerID] AS PractitionerID  FROM (((((([Appointments] TM1 INNER JOIN [Client] T2 ON T2.[ClientGUID] = TM1.[ClientGUID]) LEFT JOIN [Users] T3 ON T3.[UserID] = T2.[ClientLastUpdatedBy]) LEFT JOIN [Titles] T4 ON T4.[TitleGUID] = T3.[UserTitleGUID]) INNER JOIN [Users] T5 ON T5.[UserID] = TM1.[PractitionerID]) INNER JOIN [Locations] T6 ON T6.[LocationID] = TM1.[LabelID]) LEFT JOIN [Postcode] T7 ON T7.[PostcodeGUID] = T6.[PostcodeGUID])" + m_WhereString + "" + orderString + ""
                Else
                    If String.Compare(m_WhereString.TrimEnd(" "c), "".TrimEnd(" "c), False, System.Globalization.CultureInfo.CurrentCulture) = 0 Then
                        sWhereSep = " WHERE "
                    Else
                        sWhereSep = " AND "
                    End If
                    ' Later page: rows are numbered by orderString inside a subquery and then
                    ' filtered. For example, startRow 20 and maxRows 10 give BETWEEN 21 AND 30.
                    ' ROW_NUMBER needs an ORDER BY, so Order must hold at least one term here.
                    scmdbuf = " SELECT * FROM ( SELECT  TM1.[AppointmentGUID], TM1.[AppointmentStartTime], TM1.[AppointmentDate], T5.[UserFirstname] AS PractitionerFirstName, T5.[UserLastName] AS PractitionerLastName, T5.[UserTitleGUID] AS PractitionerTitleGUID, T4.[Title], TM1.[LabelID] AS LabelID, T6.[Location], T6.[LocationAddressLine1], T6.[LocationAddressLine2], T6.[PostcodeGUID], T7.[Postcode], T6.[LocationPhone], T6.[LocationEmail], T6.[LocationFax], T7.[Suburb]  AS LocationSuburb, TM1.[ClientGUID], T2.[ClientLastUpdatedBy] AS ClientLastUpdatedBy, T3.[UserTitleGUID] AS UserTitleGUID, TM1.[PractitionerID] AS PractitionerID, ROW_NUMBER() OVER  ( " + orderString + " ) AS DK_PAGENUM   FROM (((((([Appointments] TM1 INNER JOIN [Client] T2 ON T2.[ClientGUID] = TM1.[ClientGUID]) LEFT JOIN [Users] T3 ON T3.[UserID] = T2.[ClientLastUpdatedBy]) LEFT JOIN [Titles] T4 ON T4.[TitleGUID] = T3.[UserTitleGUID]) INNER JOIN [Users] T5 ON T5.[UserID] = TM1.[PractitionerID]) INNER JOIN [Locations] T6 ON T6.[LocationID] = TM1.[LabelID]) LEFT JOIN [Postcode] T7 ON T7.[PostcodeGUID] = T6.[PostcodeGUID]) " + m_WhereString + " ) AS DK_PAGE WHERE DK_PAGENUM BETWEEN " + (startRow + 1).ToString() + " AND " + (startRow + maxRows).ToString + ""
                End If

            Else ' when we retrieve all the records
                ' Query for all rows. It joins Titles through the practitioner's T5.UserTitleGUID
                ' instead of T3, and it has no T3 join or UserTitleGUID column, so from column 19
                ' on its positions differ from the paged forms.
                scmdbuf = "SELECT        TM1.AppointmentGUID, TM1.AppointmentStartTime, TM1.AppointmentDate, T5.UserFirstname AS PractitionerFirstName, T5.UserLastName AS PractitionerLastName, T5.UserTitleGUID AS PractitionerTitleGUID, T4.Title AS Title, TM1.LabelID, T6.Location, T6.LocationAddressLine1, T6.LocationAddressLine2, T6.PostcodeGUID, T7.Postcode, T6.LocationPhone, T6.LocationEmail, T6.LocationFax, T7.Suburb AS LocationSuburb, TM1.ClientGUID, T2.ClientLastUpdatedBy, TM1.PractitionerID FROM Appointments AS TM1 INNER JOIN Client AS T2 ON T2.ClientGUID = TM1.ClientGUID INNER JOIN Users AS T5 ON T5.UserID = TM1.PractitionerID INNER JOIN Locations AS T6 ON T6.LocationID = TM1.LabelID LEFT OUTER JOIN Titles AS T4 ON T5.UserTitleGUID = T4.TitleGUID LEFT OUTER JOIN Postcode AS T7 ON T7.PostcodeGUID = T6.PostcodeGUID " & _
                         m_WhereString + "" + orderString + " "
            End If

            ' The command is built from the SQL just assembled, so each call prepares the form
            ' chosen above.
            cmAppointmentsSelect2 = connDefault.GetCommand(scmdbuf, False)
            ' Adds the parameter only when the command has none, so a command that already carries
            ' @AppointmentGUID does not get a second one.
            If cmAppointmentsSelect2.IDbCommand.Parameters.Count = 0 Then
                cmAppointmentsSelect2.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@AppointmentGUID", DbType.Guid))
            End If

            ' Binds the GUID saved by Fill or FillPage, not the fillDataParameters entry.
            cmAppointmentsSelect2.SetParameter(0, AV8Appoint)
            cmAppointmentsSelect2.ErrorMask = cmAppointmentsSelect2.ErrorMask Or ErrorMask.MoreThanOneRowError

            AppointmentsSelect2 = cmAppointmentsSelect2.FetchData()

            ' Counts rows added so the loop can stop at maxRows; with maxRows -1 this count never
            ' equals it, so only the end of the result stops the loop.
            Dim recnum As Integer = 0

            ' The current row is read before Read is called, so the loop relies on FetchData
            ' having placed the reader on the first row and set HasMoreRows.
            While cmAppointmentsSelect2.HasMoreRows AndAlso recnum <> maxRows

                ' Ordinals 0 to 18 name the same columns in all three SELECT forms, so these fixed
                ' indexes hold for every branch.
                m_AppointmentGUID = dsDefault.Db.GetGuidNE(AppointmentsSelect2, 0, m__AppointmentGUIDIsNull)
                m_AppointmentStartTime = dsDefault.Db.GetDateTime(AppointmentsSelect2, 1, m__AppointmentStartTimeIsNull)
                m_AppointmentDate = dsDefault.Db.GetDateTime(AppointmentsSelect2, 2, m__AppointmentDateIsNull)
                m_PractitionerFirstName = dsDefault.Db.GetString(AppointmentsSelect2, 3, m__PractitionerFirstNameIsNull)
                m_PractitionerLastName = dsDefault.Db.GetString(AppointmentsSelect2, 4, m__PractitionerLastNameIsNull)
                m_PractitionerTitleGUID = dsDefault.Db.GetGuid(AppointmentsSelect2, 5, m__PractitionerTitleGUIDIsNull)
                m_Title = dsDefault.Db.GetString(AppointmentsSelect2, 6, m__TitleIsNull)
                m_LabelID = dsDefault.Db.GetInt32(AppointmentsSelect2, 7, m__LabelIDIsNull)
                m_Location = dsDefault.Db.GetString(AppointmentsSelect2, 8, m__LocationIsNull)
                m_LocationAddressLine1 = dsDefault.Db.GetString(AppointmentsSelect2, 9, m__LocationAddressLine1IsNull)
                m_LocationAddressLine2 = dsDefault.Db.GetString(AppointmentsSelect2, 10, m__LocationAddressLine2IsNull)
                m_PostcodeGUID = dsDefault.Db.GetGuidNE(AppointmentsSelect2, 11, m__PostcodeGUIDIsNull)
                m_Postcode = dsDefault.Db.GetString(AppointmentsSelect2, 12, m__PostcodeIsNull)
                m_LocationPhone = dsDefault.Db.GetString(AppointmentsSelect2, 13, m__LocationPhoneIsNull)
                m_LocationEmail = dsDefault.Db.GetStringNE(AppointmentsSelect2, 14, m__LocationEmailIsNull)
                m_LocationFax = dsDefault.Db.GetString(AppointmentsSelect2, 15, m__LocationFaxIsNull)
                m_Suburb = dsDefault.Db.GetString(AppointmentsSelect2, 16, m__SuburbIsNull)
                m_ClientGUID = dsDefault.Db.GetGuidNE(AppointmentsSelect2, 17, m__ClientGUIDIsNull)
                m_ClientLastUpdatedBy = dsDefault.Db.GetInt32(AppointmentsSelect2, 18, m__ClientLastUpdatedByIsNull)
                ' Looked up by name because PractitionerID is column 20 in the paged forms but
                ' column 19 in the all-rows form.
                m_PractitionerID = dsDefault.Db.GetInt32(AppointmentsSelect2, AppointmentsSelect2.GetOrdinal("PractitionerID"), m__PractitionerIDIsNull)

                ' The full name is rebuilt only when both parts are non-null; otherwise it keeps
                ' its previous value, which for the first row is the empty string set by
                ' Initialize.
                If Not m__PractitionerFirstNameIsNull AndAlso Not m__PractitionerLastNameIsNull Then
                    m_PractitionerFullName = m_PractitionerFirstName + " " + m_PractitionerLastName
                End If
                ' A detached row built from the table schema; it joins the table only in
                ' AddRowAppointments.
                Me.rowAppointments = Me.DoctorLetterDataSet.Appointments.NewAppointmentsRow
                ' IIf evaluates both branches and returns Object, so the column gets either DBNull
                ' or the boxed value, chosen by the IsNull flag.
                Me.rowAppointments.Item("AppointmentGUID") = IIf(m__AppointmentGUIDIsNull, Convert.DBNull, m_AppointmentGUID)
                Me.rowAppointments.Item("AppointmentStartTime") = IIf(m__AppointmentStartTimeIsNull, Convert.DBNull, m_AppointmentStartTime)
                Me.rowAppointments.Item("AppointmentDate") = IIf(m__AppointmentDateIsNull, Convert.DBNull, m_AppointmentDate)
                Me.rowAppointments.Item("PractitionerFirstName") = IIf(m__PractitionerFirstNameIsNull, Convert.DBNull, m_PractitionerFirstName)
                Me.rowAppointments.Item("PractitionerLastName") = IIf(m__PractitionerLastNameIsNull, Convert.DBNull, m_PractitionerLastName)
                ' Assigned through the typed property and never set to DBNull; an empty string is
                ' stored when no name was built.
                Me.rowAppointments.PractitionerFullName = m_PractitionerFullName
                Me.rowAppointments.Item("PractitionerTitleGUID") = IIf(m__PractitionerTitleGUIDIsNull, Convert.DBNull, m_PractitionerTitleGUID)
                Me.rowAppointments.Item("Title") = IIf(m__TitleIsNull, Convert.DBNull, m_Title)
                Me.rowAppointments.Item("LabelID") = IIf(m__LabelIDIsNull, Convert.DBNull, m_LabelID)
                Me.rowAppointments.Item("Location") = IIf(m__LocationIsNull, Convert.DBNull, m_Location)
                Me.rowAppointments.Item("LocationAddressLine1") = IIf(m__LocationAddressLine1IsNull, Convert.DBNull, m_LocationAddressLine1)
                Me.rowAppointments.Item("LocationAddressLine2") = IIf(m__LocationAddressLine2IsNull, Convert.DBNull, m_LocationAddressLine2)
                Me.rowAppointments.Item("PostcodeGUID") = IIf(m__PostcodeGUIDIsNull, Convert.DBNull, m_PostcodeGUID)
                Me.rowAppointments.Item("Postcode") = IIf(m__PostcodeIsNull, Convert.DBNull, m_Postcode)
                Me.rowAppointments.Item("LocationPhone") = IIf(m__LocationPhoneIsNull, Convert.DBNull, m_LocationPhone)
                Me.rowAppointments.Item("LocationEmail") = IIf(m__LocationEmailIsNull, Convert.DBNull, m_LocationEmail)
                Me.rowAppointments.Item("LocationFax") = IIf(m__LocationFaxIsNull, Convert.DBNull, m_LocationFax)
                ' The buffered Suburb goes into the LocationSuburb column, matching the alias used
                ' in the SELECT.
                Me.rowAppointments.Item("LocationSuburb") = IIf(m__SuburbIsNull, Convert.DBNull, m_Suburb)
                Me.AddRowAppointments()

                ' Incremented before the next Read, so exactly maxRows rows are added when the
                ' result has at least that many.
                recnum = recnum + 1
                ' Read returns False after the last row, which ends the loop.
                cmAppointmentsSelect2.HasMoreRows = AppointmentsSelect2.Read()

            End While
            AppointmentsSelect2.Close()

            ' Disposes the data store after the read; the callers' Finally blocks also call
            ' Cleanup, so disposal happens even when the read throws.
            Cleanup()
        End Sub

        ''' <summary>
        ''' Releases the data store's resources; it is used at the end of executePrivate and in the
        ''' Finally blocks of every public fill and count method.
        ''' </summary>
        Protected Sub Cleanup()
            dsDefault.Dispose()
        End Sub

        ''' <summary>
        ''' Adds the buffered row to the Appointments table.
        ''' </summary>
        Private Sub AddRowAppointments()
            Me.DoctorLetterDataSet.Appointments.AddAppointmentsRow(rowAppointments)
            ' Marks the row Unchanged, so the dataset treats loaded rows as existing data and not
            ' as pending inserts.
            rowAppointments.AcceptChanges()
        End Sub

        Public Property Filter() As String Implements IDoctorLetterDataDataAdapter.Filter
            Get
                Return filterCondition
            End Get
            Set(ByVal Value As String)
                filterCondition = Value
                ' The converted string, not the raw text, is placed into every WHERE clause this
                ' adapter builds.
                filterString = Deklarit.Data.QueryHelper.AddFilterString(filterCondition)
            End Set
        End Property

        ''' <summary>
        ''' Replaces any existing list with a single ascending sort on AppointmentGUID, which the
        ''' paged ROW_NUMBER query needs.
        ''' </summary>
        Private Sub Init_order_Appointments()
            Order = New ArrayList
            Order.Add(New OrderAttribute(Attribute.AppointmentGUID, True))
        End Sub

        ''' <summary>
        ''' Returns the same column text that OrderAttribute stores, for callers that build their
        ''' own clauses.
        ''' </summary>
        Shared Function GetAttributeName(ByVal attribute As Attribute) As String
            Return attributeNames(attribute)
        End Function

        ''' <summary>
        ''' Runs at the start of each GUID fill. It resets the query buffers and every row field
        ''' with its IsNull flag, so nothing left over from a previous fill leaks into the first
        ''' row.
        ''' </summary>
        Private Sub Initialize()
            resourceManager = Deklarit.Utils.ResourceManager.Instance
            resourceManagerTables = New System.Resources.ResourceManager("Tables", System.Reflection.Assembly.GetExecutingAssembly)


            ' Cleared here; Fill and FillPage must assign the GUID after this call or the query
            ' would search for Guid.Empty.
            AV8Appoint = Guid.Empty
            scmdbuf = ""
            m_WhereString = ""
            m_RecordCount = 0
            sWhereSep = ""
            m__AppointmentGUIDIsNull = False
            m_AppointmentGUID = System.Guid.Empty
            m__AppointmentStartTimeIsNull = False
            ' Assigning Nothing to a Date gives its default value, the minimum date.
            m_AppointmentStartTime = Nothing
            m__AppointmentDateIsNull = False
            m_AppointmentDate = Nothing
            m__PractitionerFirstNameIsNull = False
            m_PractitionerFirstName = ""
            m__PractitionerLastNameIsNull = False
            m_PractitionerLastName = ""
            m__PractitionerTitleGUIDIsNull = False
            m_PractitionerTitleGUID = System.Guid.Empty
            m__TitleIsNull = False
            m_Title = ""
            m__LabelIDIsNull = False
            m_LabelID = 0
            m__LocationIsNull = False
            m_Location = ""
            m__LocationAddressLine1IsNull = False
            m_LocationAddressLine1 = ""
            m__LocationAddressLine2IsNull = False
            m_LocationAddressLine2 = ""
            m__PostcodeGUIDIsNull = False
            m_PostcodeGUID = System.Guid.Empty
            m__PostcodeIsNull = False
            m_Postcode = ""
            m__LocationPhoneIsNull = False
            m_LocationPhone = ""
            m__LocationEmailIsNull = False
            m_LocationEmail = ""
            m__LocationFaxIsNull = False
            m_LocationFax = ""
            m__SuburbIsNull = False
            m_Suburb = ""
            m__ClientGUIDIsNull = False
            m_ClientGUID = System.Guid.Empty
            m__ClientLastUpdatedByIsNull = False
            m_ClientLastUpdatedBy = 0
            m__UserTitleGUIDIsNull = False
            m_UserTitleGUID = System.Guid.Empty
            m__PractitionerIDIsNull = False
            m_PractitionerID = 0
            m_PractitionerFullName = ""

            ' A transaction already set on Transaction wins; only when none is set is the thread
            ' slot read, and Thread.GetData returns Nothing if the slot holds nothing.
            If Me.Transaction Is Nothing Then
                Me.Transaction = System.Threading.Thread.GetData( _
                                                System.Threading.Thread. _
                                                GetNamedDataSlot(DeklaritTransaction.TransactionSlotName))
            End If
        End Sub

    End Class

End Namespace
