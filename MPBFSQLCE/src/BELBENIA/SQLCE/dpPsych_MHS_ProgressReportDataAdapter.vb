' Loads appointment rows, joined with their location, client and the client's ethnicity, into the
' Appointments table of a dpPsych_MHS_ProgressReportDataSet. It keeps rows whose appointment date
' lies in a given range, plus every appointment with TypeID 1. The Fill and FillPage overloads
' that take dates store the dates, reset per-row state, open a connection and build the ORDER BY
' text, then executePrivate reads and copies the rows. The overloads without dates reuse the dates
' saved in fillDataParameters, and the untyped DataSet overloads fill a fresh typed set and merge
' it into the caller's set. GetRecordCount runs a COUNT(*) with the same WHERE clause, and every
' path ends by disposing the DataStore through Cleanup.
Imports System.Threading
Imports Deklarit.Data
Imports Deklarit.Utils
Imports System.Data.SqlServerCe

Namespace MPBF.SQLCE

    Public Class dpPsych_MHS_ProgressReportDataAdapter
        Implements IDataAdapter, IdpPsych_MHS_ProgressReportDataAdapter

        ''' <summary>
        ''' Target typed dataset, set again by every fill call before executePrivate adds rows to
        ''' its Appointments table.
        ''' </summary>
        Private dpPsych_MHS_ProgressReportSet As dpPsych_MHS_ProgressReportDataSet

        ' Transaction of the current
        Private daCurrentTransaction As IDbTransaction
        ''' <summary>
        ''' When this is still Nothing at fill time, Initialize takes the transaction stored in the
        ''' thread's named data slot. Once set, it stays for later calls.
        ''' </summary>
        Public Property Transaction() As IDbTransaction Implements IdpPsych_MHS_ProgressReportDataAdapter.Transaction
            Get
                Return daCurrentTransaction
            End Get
            Set(ByVal Value As IDbTransaction)
                daCurrentTransaction = Value
            End Set
        End Property

        ''' <summary>
        ''' Raw filter text given through Filter; filterString below is the form derived from it
        ''' that is spliced into the SQL.
        ''' </summary>
        Private filterCondition As String
        Private filterString As String
        Private filterStringCond As String
        Private orderString As String
        Private reverseOrderString As String

        'Holds order attributes
        Private orderArray As ArrayList

        ''' <summary>
        ''' Entries follow the order of the Attribute enum, because OrderAttribute and
        ''' GetAttributeName index this array by the enum value: Gender is 2 and gives
        ''' "T3.[Gender]".
        ''' </summary>
        Shared attributeNames() As String = {"T1.[AppointmentGUID]", "T1.[ClientGUID]", "T3.[Gender]", "T4.[Ethnicity]", _
            "T2.[Location]"}

        Public Enum Attribute
            AppointmentGUID
            ClientGUID
            Gender
            Ethnicity
            Location
        End Enum

        ''' <summary>
        ''' One sort key for Order, holding the enum value, its direction and the column text
        ''' resolved once at construction.
        ''' </summary>
        Public Class OrderAttribute
            Public OrderAttributeName As dpPsych_MHS_ProgressReportDataAdapter.Attribute
            Public OrderAttributeAscending As Boolean
            Public OrderAttributeString As String

            Public Sub New(ByVal orderAttributeName As dpPsych_MHS_ProgressReportDataAdapter.Attribute, ByVal orderAttributeAscending As Boolean)
                Me.OrderAttributeName = orderAttributeName
                Me.OrderAttributeAscending = orderAttributeAscending
                Me.OrderAttributeString = dpPsych_MHS_ProgressReportDataAdapter.attributeNames(Me.OrderAttributeName)
            End Sub

            ''' <summary>
            ''' Sorts ascending by default.
            ''' </summary>
            Public Sub New(ByVal orderAttributeName As dpPsych_MHS_ProgressReportDataAdapter.Attribute)
                Me.OrderAttributeName = orderAttributeName
                Me.OrderAttributeAscending = True
                Me.OrderAttributeString = dpPsych_MHS_ProgressReportDataAdapter.attributeNames(Me.OrderAttributeName)
            End Sub
        End Class

        ''' <summary>
        ''' Order starts empty, so both order strings are empty and the query has no ORDER BY until
        ''' keys are added and a fill rebuilds them.
        ''' </summary>
        Public Sub New()
            Init_order_Appointments()
            orderString = GetOrderString(Order, True)
            reverseOrderString = GetOrderString(Order, False)
        End Sub

        Public Property Order() As ArrayList Implements IdpPsych_MHS_ProgressReportDataAdapter.Order
            Get
                Return orderArray
            End Get
            Set(ByVal Value As ArrayList)
                orderArray = CType(Value, ArrayList)
            End Set
        End Property

        ''' <summary>
        ''' Builds the ORDER BY clause from the sort keys. A key is written plainly when its
        ''' direction equals AscendingOrder and with DESC otherwise, so passing False flips every
        ''' key. For example, [Gender ascending, Location descending] with True gives " ORDER BY
        ''' T3.[Gender],  T2.[Location] DESC". An empty list gives "".
        ''' </summary>
        Shared Function GetOrderString(ByVal ListOrder As ArrayList, ByVal AscendingOrder As Boolean) As String
            Dim str As String = ""
            Dim Separator As String = ""
            Dim oA As OrderAttribute

            If ListOrder.Count > 0 Then
                Separator = " ORDER BY "
            End If

            For Each oA In ListOrder
                If oA.OrderAttributeAscending = AscendingOrder Then
                    str += Separator & " " & oA.OrderAttributeString
                Else
                    str += Separator & " " & oA.OrderAttributeString & " DESC"
                End If
                Separator = ", "
            Next
            GetOrderString = str
        End Function

        ''' <summary>
        ''' The getter always reports Passthrough and the setter discards its value.
        ''' </summary>
        Public Property MissingMappingAction() As MissingMappingAction Implements System.Data.IDataAdapter.MissingMappingAction
            Get
                Return System.Data.MissingMappingAction.Passthrough
            End Get
            Set(ByVal Value As MissingMappingAction)
            End Set
        End Property

        ''' <summary>
        ''' The getter always reports Ignore and the setter discards its value.
        ''' </summary>
        Public Property MissingSchemaAction() As MissingSchemaAction Implements System.Data.IDataAdapter.MissingSchemaAction
            Get
                Return System.Data.MissingSchemaAction.Ignore
            End Get
            Set(ByVal Value As MissingSchemaAction)
            End Set
        End Property

        ''' <summary>
        ''' Each read returns a new, empty mapping collection, so mappings added to it are not kept.
        ''' </summary>
        Public ReadOnly Property TableMappings() As System.Data.ITableMappingCollection Implements System.Data.IDataAdapter.TableMappings
            Get
                Return New System.Data.Common.DataTableMappingCollection()
            End Get
        End Property

        ''' <summary>
        ''' Returns the tables already present in the dataset and loads no schema; schemaType is not
        ''' used.
        ''' </summary>
        Public Overridable Function [FillSchema](ByVal dataSet As DataSet, ByVal schemaType As SchemaType) As DataTable() Implements IDataAdapter.FillSchema
            Dim dataTables(dataSet.Tables.Count - 1) As DataTable
            dataSet.Tables.CopyTo(dataTables, 0)
            Return dataTables
        End Function

        ''' <summary>
        ''' The adapter only reads, so any call to Update throws.
        ''' </summary>
        Public Overridable Function Update(ByVal dataSet As DataSet) As Integer Implements IDataAdapter.Update
            Throw New InvalidOperationException()
        End Function

        ' Parameters used in Fill()
        Private fillDataParameters() As SqlCeParameter

        ''' <summary>
        ''' Creates the two DateTime parameters, without values, on the first call and returns the
        ''' same array afterwards. Values set on it are what the date-less Fill and FillPage
        ''' overloads read back.
        ''' </summary>
        Public Overridable Function GetFillParameters() As IDataParameter() Implements IDataAdapter.GetFillParameters
            If (fillDataParameters Is Nothing) Then
                Dim StartDate As New SqlCeParameter("StartDate", System.Data.SqlDbType.DateTime)

                Dim EndDate As New SqlCeParameter("EndDate", System.Data.SqlDbType.DateTime)

                fillDataParameters = New SqlCeParameter() {
                StartDate, EndDate}
            End If
            Return fillDataParameters
        End Function

        ''' <summary>
        ''' Parameter values are assigned on every call; the array is created on the first.
        ''' </summary>
        Private Sub SetFillParameters(ByVal startDate As Date, ByVal endDate As Date)
            If (fillDataParameters Is Nothing) Then
                GetFillParameters()
            End If
            fillDataParameters(0).Value = startDate
            fillDataParameters(1).Value = endDate
        End Sub

        Public Overridable Function Fill(ByVal dataSet As dpPsych_MHS_ProgressReportDataSet, ByVal startDate As Date, ByVal endDate As Date) As Integer Implements IdpPsych_MHS_ProgressReportDataAdapter.Fill
            Initialize()
            Try
                ' Initialize runs first because it may take the transaction from the thread slot,
                ' and that transaction is passed in here.
                connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
                Me.dpPsych_MHS_ProgressReportSet = dataSet
                ' Saving the dates here lets later date-less Fill calls repeat this range.
                SetFillParameters(startDate, endDate)

                ' The query binds these DateTimeUtil.ResetTime results, not the raw arguments.
                Me.AV8StartDa = DateTimeUtil.ResetTime(startDate)

                Me.AV9EndDate = DateTimeUtil.ResetTime(endDate)

                ' Rebuilt on every fill, so changes made to Order after construction are used.
                orderString = GetOrderString(Order, True)
                reverseOrderString = GetOrderString(Order, False)
                ' Row 0 and maxRows -1 make executePrivate copy every matching row. The method
                ' returns 0, not a row count.
                executePrivate(0, -1)
            Finally
                Cleanup()
            End Try
            Fill = 0
        End Function

        ''' <summary>
        ''' Same steps as the dated Fill, but only maxRows rows are copied, after skipping startRow
        ''' rows.
        ''' </summary>
        Public Overridable Function FillPage(ByVal dataSet As dpPsych_MHS_ProgressReportDataSet, ByVal startDate As Date, ByVal endDate As Date, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IdpPsych_MHS_ProgressReportDataAdapter.FillPage
            Initialize()
            Try
                connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
                Me.dpPsych_MHS_ProgressReportSet = dataSet
                SetFillParameters(startDate, endDate)

                Me.AV8StartDa = DateTimeUtil.ResetTime(startDate)

                Me.AV9EndDate = DateTimeUtil.ResetTime(endDate)

                orderString = GetOrderString(Order, True)
                reverseOrderString = GetOrderString(Order, False)
                executePrivate(startRow, maxRows)
            Finally
                Cleanup()
            End Try
            FillPage = 0
        End Function

        ''' <summary>
        ''' Does not call Initialize, so the transaction comes from the thread slot only if an
        ''' earlier fill already picked it up. The dates are also saved for later date-less fills.
        ''' </summary>
        Public Overridable Function GetRecordCount(ByVal startDate As Date, ByVal endDate As Date) As Integer Implements IdpPsych_MHS_ProgressReportDataAdapter.GetRecordCount
            Try
                SetFillParameters(startDate, endDate)
                Return GetInternalRecordCount(startDate, endDate)
            Finally
                Cleanup()
            End Try
        End Function

        Private Function GetInternalRecordCount(ByVal startDate As Date, ByVal endDate As Date) As Integer
            connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

            ' Uses the same Filter string and date and TypeID conditions as executePrivate, but not
            ' the order clause.
            Dim scmwhere As String = " WHERE " & filterString & "  ( ( T1.[AppointmentDate] >= ? and T1.[AppointmentDate] <= ?) or T1.[TypeID] = 1 )"
            ' The joins match those of executePrivate, so the count agrees with the rows a full
            ' Fill would load with the same filter. Here the dates are bound as passed, without
            ' ResetTime.
            scmdbuf = "SELECT COUNT(*) FROM ((([Appointments] T1 INNER JOIN [Locations] T2 ON T2.[LocationID] = T1.[LabelID]) INNER JOIN [Client] T3 ON T3.[ClientGUID] = T1.[ClientGUID]) LEFT JOIN [Ethnicity] T4 ON T4.[EthnicityGUID] = T3.[EthnicityGUID])" & scmwhere & "  "

            Me.cmAppointmentsSelect1 = Me.connDefault.GetNewCommand(scmdbuf, False)

            ' Parameters are added only when the command has none, so a command that already
            ' carries them is used as it stands.
            If Me.cmAppointmentsSelect1.IDbCommand.Parameters.Count = 0 Then
                Me.cmAppointmentsSelect1.IDbCommand.Parameters.Add(New SqlCeParameter("StartDate", System.Data.SqlDbType.DateTime))

                Me.cmAppointmentsSelect1.IDbCommand.Parameters.Add(New SqlCeParameter("EndDate", System.Data.SqlDbType.DateTime))
            End If

            Me.cmAppointmentsSelect1.SetParameterDateObject(0, startDate)

            Me.cmAppointmentsSelect1.SetParameterDateObject(1, endDate)

            Me.cmAppointmentsSelect1.ErrorMask = Me.cmAppointmentsSelect1.ErrorMask Or Deklarit.Data.ErrorMask.NoRecordExpected
            Me.AppointmentsSelect1 = Me.cmAppointmentsSelect1.FetchData

            ' A NULL count is reported as 0.
            If Me.AppointmentsSelect1.IsDBNull(0) Then
                m_RecordCount = 0
            Else
                m_RecordCount = Me.AppointmentsSelect1.GetInt32(0)
            End If

            Me.AppointmentsSelect1.Close()

            Return m_RecordCount
        End Function

        ''' <summary>
        ''' A typed dataset is filled directly. Any other DataSet gets a new typed set, which is
        ''' filled and then merged into it, and 0 is returned.
        ''' </summary>
        Public Overridable Function Fill(ByVal dataSet As DataSet) As Integer Implements IDataAdapter.Fill, IdpPsych_MHS_ProgressReportDataAdapter.Fill
            Me.dpPsych_MHS_ProgressReportSet = TryCast(dataSet, dpPsych_MHS_ProgressReportDataSet)
            If Not (Me.dpPsych_MHS_ProgressReportSet Is Nothing) Then
                Return Fill(Me.dpPsych_MHS_ProgressReportSet)
            End If
            Me.dpPsych_MHS_ProgressReportSet = New dpPsych_MHS_ProgressReportDataSet()
            Fill(Me.dpPsych_MHS_ProgressReportSet)
            dataSet.Merge(Me.dpPsych_MHS_ProgressReportSet)
            Return 0
        End Function

        ''' <summary>
        ''' Same dispatch as the untyped Fill, passing the paging arguments through.
        ''' </summary>
        Public Overridable Function FillPage(ByVal dataSet As DataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IdpPsych_MHS_ProgressReportDataAdapter.FillPage
            Me.dpPsych_MHS_ProgressReportSet = TryCast(dataSet, dpPsych_MHS_ProgressReportDataSet)
            If Not (Me.dpPsych_MHS_ProgressReportSet Is Nothing) Then
                Return FillPage(Me.dpPsych_MHS_ProgressReportSet, startRow, maxRows)
            End If
            Me.dpPsych_MHS_ProgressReportSet = New dpPsych_MHS_ProgressReportDataSet()
            FillPage(Me.dpPsych_MHS_ProgressReportSet, startRow, maxRows)
            dataSet.Merge(Me.dpPsych_MHS_ProgressReportSet)
            Return 0
        End Function

        ''' <summary>
        ''' Takes the dates from the saved parameter values by converting them to text and parsing
        ''' them back. Throws ArgumentException when no parameter array was ever created by an
        ''' earlier call.
        ''' </summary>
        Public Overridable Function Fill(ByVal dataSet As dpPsych_MHS_ProgressReportDataSet) As Integer Implements IdpPsych_MHS_ProgressReportDataAdapter.Fill
            If (Not (Me.fillDataParameters) Is Nothing) Then
                Fill(dataSet, Date.Parse(Me.fillDataParameters(0).Value.ToString), Date.Parse(Me.fillDataParameters(1).Value.ToString))
            Else
                Throw New ArgumentException()
            End If
            Fill = 0
        End Function

        ''' <summary>
        ''' Paged form of the date-less Fill: same date source and the same exception when no
        ''' parameters exist.
        ''' </summary>
        Public Overridable Function FillPage(ByVal dataSet As dpPsych_MHS_ProgressReportDataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IdpPsych_MHS_ProgressReportDataAdapter.FillPage
            If (Not (Me.fillDataParameters) Is Nothing) Then
                FillPage(dataSet, Date.Parse(Me.fillDataParameters(0).Value.ToString), Date.Parse(Me.fillDataParameters(1).Value.ToString), startRow, maxRows)
            Else
                Throw New ArgumentException()
            End If
            FillPage = 0
        End Function

        ' SQL Commands
        Private cmAppointmentsSelect1 As ReadWriteCommand
        ''' <summary>
        ''' Reader for the count query; it is closed once the single value has been read.
        ''' </summary>
        Private AppointmentsSelect1 As IDataReader
        Private cmAppointmentsSelect2 As ReadWriteCommand
        ''' <summary>
        ''' Reader for the row query that executePrivate walks through.
        ''' </summary>
        Private AppointmentsSelect2 As IDataReader

        ' SQL String
        Private scmdbuf As String

        ''' <summary>
        ''' Public, but depends on connDefault, AV8StartDa, AV9EndDate, orderString and the target
        ''' dataset already being set by Fill or FillPage. Skips startRow rows, copies up to
        ''' maxRows, then closes the reader and disposes the store.
        ''' </summary>
        Public Sub executePrivate(ByVal startRow As Integer, ByVal maxRows As Integer)

            ' filterString is Nothing until Filter is set, and VB & treats it as empty. A row
            ' qualifies if its date is within the inclusive range, and an appointment with TypeID
            ' 1 qualifies whatever its date.
            m_WhereString = " WHERE " & filterString & "  ( ( T1.[AppointmentDate] >= ? and T1.[AppointmentDate] <= ?) or T1.[TypeID] = 1 )"
            ' The column positions 0 to 11 are the indexes read below, so the SELECT list and the
            ' reads must change together. Only orderString is appended here.
            scmdbuf = "SELECT T1.[AppointmentGUID], T1.[ClientGUID], T3.[Gender], T4.[Ethnicity], T2.[Location], T3.[EthnicityGUID], T1.[LabelID] AS LabelID, T1.[TypeID], T1.[AppointmentDate], T3.[DateOfBirth], T3.[LastName], T3.[FirstName] FROM ((([Appointments] T1 INNER JOIN [Locations] T2 ON T2.[LocationID] = T1.[LabelID]) INNER JOIN [Client] T3 ON T3.[ClientGUID] = T1.[ClientGUID]) LEFT JOIN [Ethnicity] T4 ON T4.[EthnicityGUID] = T3.[EthnicityGUID])" & m_WhereString & " " & orderString & "  "

            ' SQL Statement

            Me.cmAppointmentsSelect2 = Me.connDefault.GetNewCommand(scmdbuf, False)

            If Me.cmAppointmentsSelect2.IDbCommand.Parameters.Count = 0 Then
                Me.cmAppointmentsSelect2.IDbCommand.Parameters.Add(New SqlCeParameter("StartDate", System.Data.SqlDbType.DateTime))

                Me.cmAppointmentsSelect2.IDbCommand.Parameters.Add(New SqlCeParameter("EndDate", System.Data.SqlDbType.DateTime))
            End If

            Me.cmAppointmentsSelect2.SetParameterDateObject(0, AV8StartDa)

            Me.cmAppointmentsSelect2.SetParameterDateObject(1, AV9EndDate)

            Me.cmAppointmentsSelect2.ErrorMask = Me.cmAppointmentsSelect2.ErrorMask Or Deklarit.Data.ErrorMask.NoRecordExpected
            Me.AppointmentsSelect2 = Me.cmAppointmentsSelect2.FetchData

            ' Skips by reading and discarding rows. With startRow 3, the fourth matching row is
            ' the first one copied. If fewer rows exist, nothing is copied.
            While (Me.cmAppointmentsSelect2.HasMoreRows AndAlso startRow > 0)
                startRow = startRow - 1
                Me.cmAppointmentsSelect2.HasMoreRows = Me.AppointmentsSelect2.Read()
            End While

            Dim count As Integer = 0
            ' count starts at 0 and only grows, so maxRows -1 never stops the loop and all
            ' remaining rows are copied, while maxRows 0 copies none. For example, startRow 10 and
            ' maxRows 5 copy rows 11 to 15.
            While Me.cmAppointmentsSelect2.HasMoreRows AndAlso count <> maxRows
                ' Each read sets the matching IsNull flag through its last argument. Those flags
                ' decide below whether DBNull or the value is stored.
                m_AppointmentGUID = dsDefault.Db.GetGuidNE(Me.AppointmentsSelect2, 0, m__AppointmentGUIDIsNull)
                m_ClientGUID = dsDefault.Db.GetGuidNE(Me.AppointmentsSelect2, 1, m__ClientGUIDIsNull)
                m_Gender = dsDefault.Db.GetString(Me.AppointmentsSelect2, 2, m__GenderIsNull)
                m_Ethnicity = dsDefault.Db.GetString(Me.AppointmentsSelect2, 3, m__EthnicityIsNull)
                m_Location = dsDefault.Db.GetString(Me.AppointmentsSelect2, 4, m__LocationIsNull)
                m_EthnicityGUID = dsDefault.Db.GetGuidNE(Me.AppointmentsSelect2, 5, m__EthnicityGUIDIsNull)
                m_LabelID = dsDefault.Db.GetInt32(Me.AppointmentsSelect2, 6, m__LabelIDIsNull)
                m_TypeID = dsDefault.Db.GetInt32(Me.AppointmentsSelect2, 7, m__TypeIDIsNull)
                m_AppointmentDate = dsDefault.Db.GetDateTime(Me.AppointmentsSelect2, 8, m__AppointmentDateIsNull)
                m_DateOfBirth = dsDefault.Db.GetDateTime(Me.AppointmentsSelect2, 9, m__DateOfBirthIsNull)
                ' Trailing spaces are trimmed from names before they are combined.
                m_LastName = dsDefault.Db.GetString(Me.AppointmentsSelect2, 10, m__LastNameIsNull).TrimEnd(" "c)
                m_FirstName = dsDefault.Db.GetString(Me.AppointmentsSelect2, 11, m__FirstNameIsNull).TrimEnd(" "c)
                m_Location = dsDefault.Db.GetString(Me.AppointmentsSelect2, 4, m__LocationIsNull)
                m_Gender = dsDefault.Db.GetString(Me.AppointmentsSelect2, 2, m__GenderIsNull)
                m_EthnicityGUID = dsDefault.Db.GetGuidNE(Me.AppointmentsSelect2, 5, m__EthnicityGUIDIsNull)
                m_DateOfBirth = dsDefault.Db.GetDateTime(Me.AppointmentsSelect2, 9, m__DateOfBirthIsNull)
                m_LastName = dsDefault.Db.GetString(Me.AppointmentsSelect2, 10, m__LastNameIsNull).TrimEnd(" "c)
                m_FirstName = dsDefault.Db.GetString(Me.AppointmentsSelect2, 11, m__FirstNameIsNull).TrimEnd(" "c)
                m_Ethnicity = dsDefault.Db.GetString(Me.AppointmentsSelect2, 3, m__EthnicityIsNull)
                ' The combined names are built only when both parts are non-null, and are empty
                ' otherwise. For example, "Last" and "First" give "Last, First" here and "First
                ' Last" below. The age is 0 without a date of birth.
                m_ClientLastFirstName = ""
                ' Reset for every row so values from the previous row never carry over.
                m_ClientFirstLastName = ""
                m_ClientAge = 0
                If Not m__LastNameIsNull AndAlso Not m__FirstNameIsNull Then
                    m_ClientLastFirstName = m_LastName & ", " & m_FirstName
                End If
                If Not m__FirstNameIsNull AndAlso Not m__LastNameIsNull Then
                    m_ClientFirstLastName = m_FirstName & " " & m_LastName
                End If
                If Not m__DateOfBirthIsNull Then
                    ' Age is measured against the current clock, so the same data can give
                    ' different ages on different days.
                    m_ClientAge = DateTimeUtil.Age(m_DateOfBirth, DateTime.Now)
                End If
                ' Copy values to row of dataset
                rowAppointments = dpPsych_MHS_ProgressReportSet.Appointments.NewAppointmentsRow
                ' A NULL in the source becomes DBNull in the row. Only these columns and the three
                ' derived values are written to the dataset row.
                rowAppointments("AppointmentGUID") = IIf(m__AppointmentGUIDIsNull, Convert.DBNull, m_AppointmentGUID)
                rowAppointments("ClientGUID") = IIf(m__ClientGUIDIsNull, Convert.DBNull, m_ClientGUID)
                rowAppointments.ClientFirstLastName = m_ClientFirstLastName
                rowAppointments.ClientLastFirstName = m_ClientLastFirstName
                rowAppointments.ClientAge = m_ClientAge
                rowAppointments("Gender") = IIf(m__GenderIsNull, Convert.DBNull, m_Gender)
                rowAppointments("Ethnicity") = IIf(m__EthnicityIsNull, Convert.DBNull, m_Ethnicity)
                rowAppointments("Location") = IIf(m__LocationIsNull, Convert.DBNull, m_Location)
                ' Insert row in dataset
                AddRowAppointments()
                count = count + 1
                ' Advancing at the end of the loop keeps HasMoreRows in step with the reader's
                ' position for the next pass.
                Me.cmAppointmentsSelect2.HasMoreRows = Me.AppointmentsSelect2.Read()
            End While

            Me.AppointmentsSelect2.Close()

            Cleanup()
        End Sub

        ''' <summary>
        ''' Disposes the DataStore. It is reached from executePrivate and again from the Finally
        ''' blocks of the public fill and count methods.
        ''' </summary>
        Protected Sub Cleanup()
            dsDefault.Dispose()
        End Sub


        ' Add Rows to the Data Set

        Private rowAppointments As dpPsych_MHS_ProgressReportDataSet.AppointmentsRow
        ''' <summary>
        ''' Result of the last GetRecordCount call; Initialize sets it back to 0.
        ''' </summary>
        Private m_RecordCount As Integer
        Private m_LabelID As Integer
        Private m_TypeID As Integer
        ''' <summary>
        ''' Date bounds bound into the row query; Initialize sets them to MinValue and the dated
        ''' fill methods replace them.
        ''' </summary>
        Private AV8StartDa As System.DateTime
        Private AV9EndDate As System.DateTime
        ''' <summary>
        ''' The m_ fields below are a buffer for a single row, overwritten for each row read and
        ''' reset by Initialize.
        ''' </summary>
        Private m_ClientAge As Integer

        Private m_WhereString As String
        Private m_AppointmentDate As Date
        Private m_DateOfBirth As Date
        Private m__AppointmentGUIDIsNull As Boolean
        Private m__ClientGUIDIsNull As Boolean
        Private m__GenderIsNull As Boolean
        Private m__EthnicityIsNull As Boolean
        Private m__LocationIsNull As Boolean
        Private m__EthnicityGUIDIsNull As Boolean
        Private m__LabelIDIsNull As Boolean
        Private m__TypeIDIsNull As Boolean
        Private m__AppointmentDateIsNull As Boolean
        Private m__DateOfBirthIsNull As Boolean
        Private m__LastNameIsNull As Boolean
        Private m__FirstNameIsNull As Boolean
        Private m_Gender As String
        Private m_Ethnicity As String
        Private m_Location As String
        Private m_LastName As String
        Private m_FirstName As String
        Private m_ClientLastFirstName As String
        Private m_ClientFirstLastName As String
        Private m_AppointmentGUID As System.Guid
        Private m_ClientGUID As System.Guid
        Private m_EthnicityGUID As System.Guid

        ' Add a row to the data set
        Private Sub AddRowAppointments()
            ' AcceptChanges marks the loaded row as Unchanged, so the dataset does not report it
            ' as a pending insert.
            dpPsych_MHS_ProgressReportSet.Appointments.AddAppointmentsRow(rowAppointments)
            rowAppointments.AcceptChanges()
        End Sub


        ''' <summary>
        ''' The setter stores the raw condition and derives filterString with
        ''' QueryHelper.AddFilterString. The derived text sits between WHERE and the date condition
        ''' in both the count and row queries.
        ''' </summary>
        Public Property Filter() As String Implements IdpPsych_MHS_ProgressReportDataAdapter.Filter
            Get
                Return filterCondition
            End Get
            Set(ByVal Value As String)
                filterCondition = Value
                filterString = QueryHelper.AddFilterString(Me.filterCondition)
            End Set
        End Property

        ' Initialize the Order Array
        Private Sub Init_order_Appointments()
            ' An empty list means no ORDER BY clause.
            Order = New ArrayList()
        End Sub

        ''' <summary>
        ''' Indexes attributeNames by the enum value, giving the qualified column text used in ORDER
        ''' BY.
        ''' </summary>
        Public Shared Function GetAttributeName(ByVal attribute As Attribute) As String
            GetAttributeName = attributeNames(attribute)
        End Function

        ''' <summary>
        ''' Created once per adapter instance from the configured connection string and the
        ''' transaction slot name, and shared by every fill and count call.
        ''' </summary>
        Private dsDefault As DataStore = New DataStore(New Deklarit.Data.SqlCeHandler, _
            Configuration.ConnectionString, DeklaritTransaction.TransactionSlotName)
        Private resourceManager As System.Resources.ResourceManager
        Private resourceManagerTables As System.Resources.ResourceManager

        Private connDefault As ReadWriteConnection

        ''' <summary>
        ''' Resets the query strings, date bounds and per-row buffers before each fill, so values
        ''' from an earlier call do not leak into this one.
        ''' </summary>
        Private Sub Initialize()
            resourceManager = Deklarit.Utils.ResourceManager.Instance
            resourceManagerTables = New System.Resources.ResourceManager("Tables", System.Reflection.Assembly.GetExecutingAssembly)

            Me.AV8StartDa = System.DateTime.MinValue


            Me.AV9EndDate = System.DateTime.MinValue

            Me.scmdbuf = ""
            Me.m_WhereString = ""

            m_RecordCount = 0



            Me.m__AppointmentGUIDIsNull = False

            Me.m_AppointmentGUID = System.Guid.Empty

            Me.m__ClientGUIDIsNull = False

            Me.m_ClientGUID = System.Guid.Empty

            Me.m__GenderIsNull = False

            Me.m_Gender = ""

            Me.m__EthnicityIsNull = False

            Me.m_Ethnicity = ""

            Me.m__LocationIsNull = False

            Me.m_Location = ""

            Me.m__EthnicityGUIDIsNull = False

            Me.m_EthnicityGUID = System.Guid.Empty

            Me.m__LabelIDIsNull = False

            Me.m_LabelID = 0

            Me.m__TypeIDIsNull = False

            Me.m_TypeID = 0

            Me.m__AppointmentDateIsNull = False

            Me.m_AppointmentDate = System.DateTime.MinValue

            Me.m__DateOfBirthIsNull = False

            Me.m_DateOfBirth = System.DateTime.MinValue

            Me.m__LastNameIsNull = False

            Me.m_LastName = ""

            Me.m__FirstNameIsNull = False

            Me.m_FirstName = ""

            Me.m_ClientLastFirstName = ""

            Me.m_ClientFirstLastName = ""

            Me.m_ClientAge = 0

            If Me.Transaction Is Nothing Then
                ' Picks up a transaction stored in this thread's named data slot only when none
                ' was set explicitly.
                Me.Transaction = CType(Thread.GetData(Thread.GetNamedDataSlot( _
                    DeklaritTransaction.TransactionSlotName)), IDbTransaction)
            End If

        End Sub

    End Class

End Namespace
