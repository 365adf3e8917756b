' Reads the letter details for one appointment from a SQL Server Compact database and copies them
' into the Appointments table of a DoctorLetterDataDataSet. The query joins the appointment with
' its client, the user who last updated that client and that user's title, the practitioner, the
' location, and the location's postcode. Every public fill path ends in the Fill or FillPage
' overload that takes a typed data set and a Guid. That overload resets the column buffers through
' Initialize, opens a connection from the shared DataStore, stores the Guid in the cached fill
' parameter and runs executePrivate. The Filter text is spliced into both the row query and the
' count query, while the Order list becomes the row query's ORDER BY. The adapter only reads:
' Update throws, and filled rows are accepted as soon as they are added.
Imports System
Imports System.Data
Imports System.Text
Imports System.Data.SqlClient
Imports System.Data.SqlServerCe
Imports System.Resources
Imports Deklarit.Utils
Imports Deklarit.Data

Namespace MPBF.SQLCE
    ''' <summary>
    ''' Implements IDataAdapter only as far as filling goes; the schema, mapping and update members
    ''' return fixed values or throw.
    ''' </summary>
    Public Class DoctorLetterDataDataAdapter
        Implements IDataAdapter
        Implements IDoctorLetterDataDataAdapter

        ''' <summary>
        ''' Target set of the current fill; the untyped DataSet overloads point it at a fresh typed
        ''' set when the caller's set is not a DoctorLetterDataDataSet.
        ''' </summary>
        Private DoctorLetterDataSet As DoctorLetterDataDataSet
        ''' <summary>
        ''' Used whenever a connection is opened; Initialize fills it from the thread's transaction
        ''' slot only while it is still Nothing, so a transaction set by the caller takes
        ''' precedence.
        ''' </summary>
        Private daCurrentTransaction As IDbTransaction
        Private filterCondition As String
        ''' <summary>
        ''' Derived from filterCondition by the Filter setter and placed directly before the
        ''' appointment condition in both WHERE clauses.
        ''' </summary>
        Private filterString As String
        Private filterStringCond As String
        ''' <summary>
        ''' ORDER BY clause built from Order, appended to the row query.
        ''' </summary>
        Private orderString As String
        ''' <summary>
        ''' Same keys as orderString with every direction flipped.
        ''' </summary>
        Private reverseOrderString As String
        Private orderArray As ArrayList
        ''' <summary>
        ''' Created lazily as a one-element array; element 0 carries the appointment Guid between a
        ''' Guid fill and the later overloads that take no Guid.
        ''' </summary>
        Private fillDataParameters() As SqlCeParameter
        ''' <summary>
        ''' Guid bound to executePrivate's query; Initialize resets it to Guid.Empty, which is why
        ''' Fill assigns it after Initialize.
        ''' </summary>
        Private AV8Appoint As Guid
        ''' <summary>
        ''' Row being built for the current reader position; AddRowAppointments adds it to the
        ''' table.
        ''' </summary>
        Private rowAppointments As DoctorLetterDataDataSet.AppointmentsRow
        Private m_RecordCount As Integer
        Private m_LabelID As Int32
        Private m_ClientLastUpdatedBy As Int32
        Private m_PractitionerID As Int32
        Private scmdbuf As String
        Private m_WhereString As String
        ''' <summary>
        ''' The m_ buffers hold the current row's columns, and each IsNull flag records whether that
        ''' column was a database null, so the row gets DBNull instead of the buffer's default.
        ''' </summary>
        Private m_AppointmentStartTime As DateTime
        Private m_AppointmentDate As DateTime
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
        ''' <summary>
        ''' Set only when both practitioner names are present; otherwise it keeps the empty string
        ''' from Initialize or a value from an earlier row.
        ''' </summary>
        Private m_PractitionerFullName As String
        Private m_AppointmentGUID As Guid
        Private m_PractitionerTitleGUID As Guid
        Private m_PostcodeGUID As Guid
        Private m_ClientGUID As Guid
        Private m_UserTitleGUID As Guid

        ''' <summary>
        ''' Created once per adapter instance; Cleanup disposes it at the end of each fill and each
        ''' count.
        ''' </summary>
        Private dsDefault As New DataStore(New SqlCeHandler, Configuration.ConnectionString, DeklaritTransaction.TransactionSlotName)

        ''' <summary>
        ''' One sort key; its column text is looked up once, at construction, from attributeNames.
        ''' </summary>
        Public Class OrderAttribute
            Public OrderAttributeName As Attribute
            Public OrderAttributeAscending As Boolean
            Public OrderAttributeString As String
            Public Sub New(ByVal orderAttributeName As Attribute, ByVal orderAttributeAscending As Boolean)
                Me.OrderAttributeName = orderAttributeName
                Me.OrderAttributeAscending = orderAttributeAscending
                ' The enum value is the array index, e.g. Attribute.Title (6) resolves to
                ' "T4.[Title]".
                Me.OrderAttributeString = attributeNames(Me.OrderAttributeName)
            End Sub
            Public Sub New(ByVal orderAttributeName As Attribute)
                Me.OrderAttributeName = orderAttributeName
                ' The single-argument form always sorts ascending.
                Me.OrderAttributeAscending = True
                Me.OrderAttributeString = attributeNames(Me.OrderAttributeName)
            End Sub
        End Class

#Region "MS Code"
        ''' <summary>
        ''' Initializes a new instance with the default order
        ''' </summary>
        Public Sub New()
            MyBase.New()
            ' The default order must exist before the order strings are built from it; Fill
            ' rebuilds both strings, so later edits to Order take effect on the next fill.
            Init_order_Appointments()
            Me.orderString = GetOrderString(Me.Order, True)
            Me.reverseOrderString = GetOrderString(Me.Order, False)
        End Sub

        ''' <summary>
        ''' Get and Set the underlying data transaction.
        ''' </summary>
        Public Property Transaction() As IDbTransaction
            Get
                Return Me.daCurrentTransaction
            End Get
            Set(ByVal tx As IDbTransaction)
                Me.daCurrentTransaction = tx
            End Set
        End Property


        ''' <summary>
        ''' Get and Set the order of the data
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
        ''' Get orderstring
        ''' </summary>
        Public Shared Function GetOrderString(ByVal ListOrder As ArrayList, ByVal AscendingOrder As Boolean) As String
            Dim orderAttrib As OrderAttribute
            Dim orderString As String = ""
            Dim sep As String = ""
            ' An empty list leaves sep empty and the loop never runs, so the result is "" and no
            ' ORDER BY is emitted; a Nothing list throws on Count.
            If ListOrder.Count > 0 Then sep = " ORDER BY "
            For Each orderAttrib In ListOrder
                ' A key keeps its own direction when AscendingOrder is True and is flipped when it
                ' is False: one ascending AppointmentGUID key gives " ORDER BY
                ' T1.[AppointmentGUID]" for True and the same text plus " DESC" for False.
                If orderAttrib.OrderAttributeAscending = AscendingOrder Then
                    orderString = orderString & sep & " " & orderAttrib.OrderAttributeString
                Else
                    orderString = orderString & sep & " " & orderAttrib.OrderAttributeString & " DESC"
                End If
                ' From the second key on, the separator is a comma, so keys A and B give " ORDER
                ' BY  A,  B".
                sep = ", "
            Next
            Return orderString
        End Function


        ''' <summary>
        ''' Get MissingMappingAction
        ''' </summary>
        Public Property MissingMappingAction() As MissingMappingAction Implements IDataAdapter.MissingMappingAction
            Get
                ' Always reports Passthrough; the setter discards what it is given.
                Return System.Data.MissingMappingAction.Passthrough
            End Get
            Set(ByVal Value As System.Data.MissingMappingAction)
            End Set
        End Property


        ''' <summary>
        ''' Get MissingSchemaAction
        ''' </summary>
        Public Property MissingSchemaAction() As MissingSchemaAction Implements IDataAdapter.MissingSchemaAction
            Get
                ' Always reports Ignore; the setter discards what it is given.
                Return System.Data.MissingSchemaAction.Ignore
            End Get
            Set(ByVal Value As System.Data.MissingSchemaAction)
            End Set
        End Property


        ''' <summary>
        ''' Returns table mappings
        ''' </summary>
        Public ReadOnly Property TableMappings() As ITableMappingCollection Implements IDataAdapter.TableMappings
            Get
                ' A new empty collection is built on every call, so anything added to it is lost.
                Return New System.Data.Common.DataTableMappingCollection
            End Get
        End Property


        ''' <summary>
        ''' Fill schema
        ''' </summary>
        Public Overridable Function FillSchema(ByVal dataSet As DataSet, ByVal schemaType As SchemaType) As DataTable() Implements IDataAdapter.FillSchema
            ' Returns the tables already in the set; schemaType is ignored and nothing is read
            ' from the database, and an empty set yields a zero-length array.
            Dim ret(dataSet.Tables.Count - 1) As DataTable
            dataSet.Tables.CopyTo(ret, 0)
            Return ret
        End Function


        ''' <summary>
        ''' Update
        ''' </summary>
        Public Overridable Function Update(ByVal dataSet As DataSet) As Integer Implements IDataAdapter.Update
            ' Filled rows cannot be written back through this adapter.
            Throw New InvalidOperationException
        End Function


        ''' <summary>
        ''' Get fill parameters
        ''' </summary>
        Public Overridable Function GetFillParameters() As IDataParameter() Implements IDataAdapter.GetFillParameters
            ' The array is built once and the same array is returned on later calls, so a value
            ' placed in it is what the parameterless overloads read.
            If fillDataParameters Is Nothing Then
                Dim parmappointmentGUID As New SqlCeParameter("AppointmentGUID", SqlDbType.UniqueIdentifier)
                fillDataParameters = New SqlCeParameter() {parmappointmentGUID}
            End If
            Return fillDataParameters
        End Function


        ''' <summary>
        ''' Set fill parameters
        ''' </summary>
        Private Sub SetFillParameters(ByVal appointmentGUID As Guid)
            If fillDataParameters Is Nothing Then
                GetFillParameters()
            End If
            ' This stored Guid is how Fill and FillPage without a Guid argument know which
            ' appointment to load.
            fillDataParameters(0).Value = appointmentGUID
        End Sub


        ''' <summary>
        ''' Fill dataset
        ''' </summary>
        Public Overridable Overloads Function Fill(ByVal dataSet As DoctorLetterDataDataSet, ByVal appointmentGUID As Guid) As Integer Implements IDoctorLetterDataDataAdapter.Fill
            ' Initialize must run first because it clears AV8Appoint and the column buffers that
            ' the steps below set.
            Me.Initialize()
            Try
                ' The connection joins the current transaction when one is set.
                Me.connDefault = Me.dsDefault.GetReadWriteConnection(Me.daCurrentTransaction)
                Me.DoctorLetterDataSet = dataSet
                SetFillParameters(appointmentGUID)
                Me.AV8Appoint = appointmentGUID
                ' Rebuilt on every fill so that changes made to Order since construction are used.
                Me.orderString = GetOrderString(Me.Order, True)
                Me.reverseOrderString = GetOrderString(Me.Order, False)

                ' Row 0 with maxRows -1: the row counter starts at 0 and only increases, so it
                ' never equals -1 and no row limit applies.
                Me.executePrivate(0, -1)
            Finally
                ' Runs even when the query throws, so the data store is always disposed.
                Me.Cleanup()
            End Try
            ' Always 0 whatever was read; callers must inspect the Appointments table for the
            ' result.
            Return 0
        End Function


        ''' <summary>
        ''' Fill dataset page
        ''' </summary>
        Public Overridable Overloads Function FillPage(ByVal dataSet As DoctorLetterDataDataSet, ByVal appointmentGUID As Guid, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IDoctorLetterDataDataAdapter.FillPage
            Me.Initialize()
            Try
                Me.connDefault = Me.dsDefault.GetReadWriteConnection(Me.daCurrentTransaction)
                Me.DoctorLetterDataSet = dataSet
                SetFillParameters(appointmentGUID)
                Me.AV8Appoint = appointmentGUID
                Me.orderString = GetOrderString(Me.Order, True)
                Me.reverseOrderString = GetOrderString(Me.Order, False)

                ' startRow rows are skipped before copying starts, and copying stops once maxRows
                ' rows have been counted.
                Me.executePrivate(startRow, maxRows)
            Finally
                Me.Cleanup()
            End Try
            Return 0
        End Function


        ''' <summary>
        ''' Returns the record count
        ''' </summary>
        Public Overridable Function GetRecordCount(ByVal appointmentGUID As Guid) As Integer Implements IDoctorLetterDataDataAdapter.GetRecordCount

            Try
                ' Initialize is not called here, so the Transaction is used as it stands; the Guid
                ' is also stored, so a later parameterless Fill targets the same appointment.
                SetFillParameters(appointmentGUID)

                Return GetInternalRecordCount(appointmentGUID)
            Finally
                Cleanup()
            End Try
        End Function


        ''' <summary>
        ''' Internals, Return row count
        ''' </summary>
        Private Function GetInternalRecordCount(ByVal appointmentGUID As Guid) As Integer

            ' The joins here must stay the same as in executePrivate, or the count will disagree
            ' with the rows Fill returns. The Filter text is applied as in executePrivate.
            Me.connDefault = Me.dsDefault.GetReadWriteConnection(Me.daCurrentTransaction)
            ' This local shadows the field. If Filter was never set, filterString is Nothing and
            ' concatenates as "", leaving only the appointment test; otherwise the SQL is valid
            ' only if it ends in a connector.
            Dim m_WhereString As String = " WHERE " & filterString & "  T1.[AppointmentGUID] = ?"
            ' The inner joins leave out appointments that have no matching client, practitioner
            ' user or location, so such an appointment counts 0.
            Me.scmdbuf = "SELECT COUNT(*) FROM (((((([Appointments] T1 INNER JOIN [Client] T2 ON T2.[ClientGUID] = T1.[ClientGUID]) LEFT JOIN [Users] T3 ON T3.[UserID] = T2.[ClientLastUpdatedBy]) LEFT JOIN [Titles] T4 ON T4.[TitleGUID] = T3.[UserTitleGUID]) INNER JOIN [Users] T5 ON T5.[UserID] = T1.[PractitionerID]) INNER JOIN [Locations] T6 ON T6.[LocationID] = T1.[LabelID]) LEFT JOIN [Postcode] T7 ON T7.[PostcodeGUID] = T6.[PostcodeGUID])" & m_WhereString & "  "
            Me.cmAppointmentsSelect1 = Me.connDefault.GetNewCommand(Me.scmdbuf, False)
            ' The ? placeholder is positional; the parameter is added only when the command has
            ' none, then bound by index 0.
            If cmAppointmentsSelect1.IDbCommand.Parameters.Count = 0 Then cmAppointmentsSelect1.IDbCommand.Parameters.Add(New SqlCeParameter("AppointmentGUID", SqlDbType.UniqueIdentifier))
            cmAppointmentsSelect1.SetParameter(0, appointmentGUID)
            Me.cmAppointmentsSelect1.ErrorMask = Me.cmAppointmentsSelect1.ErrorMask Or Deklarit.Data.ErrorMask.AccessViolation
            AppointmentsSelect1 = cmAppointmentsSelect1.FetchData()
            ' A null count is treated as zero rows.
            If AppointmentsSelect1.IsDBNull(0) Then
                Me.m_RecordCount = 0
            Else
                Me.m_RecordCount = AppointmentsSelect1.GetInt32(0)
            End If
            Me.AppointmentsSelect1.Close()
            Return Me.m_RecordCount
        End Function


        ''' <summary>
        ''' Fill data set
        ''' </summary>
        Public Overridable Overloads Function Fill(ByVal dataSet As System.Data.DataSet) As Integer Implements IDataAdapter.Fill, IDoctorLetterDataDataAdapter.Fill
            ' A typed set is filled in place; any other set gets a freshly filled typed set merged
            ' into it. Both paths need a Guid stored by an earlier call.
            Me.DoctorLetterDataSet = TryCast(dataSet, DoctorLetterDataDataSet)
            If Not DoctorLetterDataSet Is Nothing Then
                Return Me.Fill(Me.DoctorLetterDataSet)
            Else
                Me.DoctorLetterDataSet = New DoctorLetterDataDataSet
                Me.Fill(Me.DoctorLetterDataSet)
                ' Merge copies the loaded Appointments rows into the caller's set; the count is
                ' not reported.
                dataSet.Merge(Me.DoctorLetterDataSet)
                Return 0
            End If
        End Function


        ''' <summary>
        ''' Fill data set page
        ''' </summary>
        Public Overridable Overloads Function FillPage(ByVal dataSet As DataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IDoctorLetterDataDataAdapter.FillPage
            Me.DoctorLetterDataSet = TryCast(dataSet, DoctorLetterDataDataSet)
            If Not DoctorLetterDataSet Is Nothing Then
                Return Me.FillPage(Me.DoctorLetterDataSet, startRow, maxRows)
            Else
                Me.DoctorLetterDataSet = New DoctorLetterDataDataSet
                Me.FillPage(Me.DoctorLetterDataSet, startRow, maxRows)
                dataSet.Merge(Me.DoctorLetterDataSet)
                Return 0
            End If
        End Function


        ''' <summary>
        ''' Fill data set
        ''' </summary>
        Public Overridable Overloads Function Fill(ByVal dataSet As DoctorLetterDataDataSet) As Integer Implements IDoctorLetterDataDataAdapter.Fill
            ' The parameter must already hold a Guid stored by SetFillParameters; the Guid goes
            ' through its string form and is parsed back into an equal Guid.
            If Not fillDataParameters Is Nothing Then
                Fill(dataSet, New Guid(fillDataParameters(0).Value.ToString()))
            Else
                ' Thrown when no earlier call has created the fill parameters.
                Throw New ArgumentException
            End If
            Return 0
        End Function


        ''' <summary>
        ''' Fill data set page
        ''' </summary>
        Public Overridable Overloads Function FillPage(ByVal dataSet As DoctorLetterDataDataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IDoctorLetterDataDataAdapter.FillPage
            ' Same precondition and Guid round trip as the parameterless Fill.
            If Not fillDataParameters Is Nothing Then
                FillPage(dataSet, New Guid(fillDataParameters(0).Value.ToString()), startRow, maxRows)
            Else
                Throw New ArgumentException
            End If
            Return 0
        End Function
#End Region

        ''' <summary>
        ''' The first command and reader pair serve the count query; the second pair serves the row
        ''' query.
        ''' </summary>
        Private cmAppointmentsSelect1 As ReadWriteCommand
        Private AppointmentsSelect1 As IDataReader
        Private cmAppointmentsSelect2 As ReadWriteCommand
        Private AppointmentsSelect2 As IDataReader
        Private resourceManager As System.Resources.ResourceManager
        Private resourceManagerTables As System.Resources.ResourceManager
        ''' <summary>
        ''' Obtained again from dsDefault at the start of each fill and each count.
        ''' </summary>
        Private connDefault As ReadWriteConnection
        ''' <summary>
        ''' Index i is the column text for Attribute value i; the 17 entries follow the enum's 17
        ''' members in order, and reordering either one sorts by the wrong column.
        ''' </summary>
        Private Shared attributeNames() As String = New String(16) {"T1.[AppointmentGUID]", "T1.[AppointmentStartTime]", "T1.[AppointmentDate]", "T5.[UserFirstname]", "T5.[UserLastName]", "T5.[UserTitleGUID]", "T4.[Title]", "T1.[LabelID]", "T6.[Location]", "T6.[LocationAddressLine1]", "T6.[LocationAddressLine2]", "T6.[PostcodeGUID]", "T7.[Postcode]", "T6.[LocationPhone]", "T6.[LocationEmail]", "T6.[LocationFax]", "T7.[Suburb]"}

        ''' <summary>
        ''' Executes the Select command.
        ''' </summary>
        Public Sub executePrivate(ByVal startRow As Integer, ByVal maxRows As Integer)
            ' Built exactly like the count query's clause, so the same Filter text is applied to
            ' both.
            m_WhereString = " WHERE " & filterString & "  T1.[AppointmentGUID] = ?"

            ' Columns 0 to 20 are read below by position, so the SELECT order must not change.
            ' Title comes from T4, reached through the user who last updated the client (T3),
            ' while the practitioner's names come from T5. The left joins leave T3, T4 and T7
            ' columns null when there is no match.
            Me.scmdbuf = "SELECT T1.[AppointmentGUID], T1.[AppointmentStartTime], T1.[AppointmentDate], T5.[UserFirstname] AS PractitionerFirstName, T5.[UserLastName] AS PractitionerLastName, T5.[UserTitleGUID] AS PractitionerTitleGUID, T4.[Title], T1.[LabelID] AS LabelID, T6.[Location], T6.[LocationAddressLine1], T6.[LocationAddressLine2], T6.[PostcodeGUID], T7.[Postcode], T6.[LocationPhone], T6.[LocationEmail], T6.[LocationFax], T7.[Suburb] AS LocationSuburb, T1.[ClientGUID], T2.[ClientLastUpdatedBy] AS ClientLastUpdatedBy, T3.[UserTitleGUID] AS UserTitleGUID, T1.[PractitionerID] AS PractitionerID FROM (((((([Appointments] T1 INNER JOIN [Client] T2 ON T2.[ClientGUID] = T1.[ClientGUID]) LEFT JOIN [Users] T3 ON T3.[UserID] = T2.[ClientLastUpdatedBy]) LEFT JOIN [Titles] T4 ON T4.[TitleGUID] = T3.[UserTitleGUID]) INNER JOIN [Users] T5 ON T5.[UserID] = T1.[PractitionerID]) INNER JOIN [Locations] T6 ON T6.[LocationID] = T1.[LabelID]) LEFT JOIN [Postcode] T7 ON T7.[PostcodeGUID] = T6.[PostcodeGUID])" & m_WhereString & " " & orderString & "  "
            Me.cmAppointmentsSelect2 = Me.connDefault.GetNewCommand(Me.scmdbuf, False)
            If cmAppointmentsSelect2.IDbCommand.Parameters.Count = 0 Then cmAppointmentsSelect2.IDbCommand.Parameters.Add(New SqlCeParameter("AppointmentGUID", SqlDbType.UniqueIdentifier))
            ' AV8Appoint was assigned by Fill after Initialize cleared it.
            cmAppointmentsSelect2.SetParameter(0, AV8Appoint)
            Me.cmAppointmentsSelect2.ErrorMask = Me.cmAppointmentsSelect2.ErrorMask Or Deklarit.Data.ErrorMask.AccessViolation
            AppointmentsSelect2 = cmAppointmentsSelect2.FetchData()

            ' Each Read moves past one row, so startRow 2 advances the reader twice before
            ' anything is copied; if the rows run out first, HasMoreRows turns False and nothing
            ' is copied.
            While cmAppointmentsSelect2.HasMoreRows AndAlso startRow > 0
                startRow -= 1
                cmAppointmentsSelect2.HasMoreRows = AppointmentsSelect2.Read
            End While

            Dim rowCount As Integer = 0
            ' maxRows 0 stops before any row is copied, because rowCount starts equal to it.
            While cmAppointmentsSelect2.HasMoreRows AndAlso rowCount <> maxRows
                ' Each getter is given the column's IsNull flag, and those flags are what the IIf
                ' calls below check; the indexes match the SELECT list.
                Me.m_AppointmentGUID = Me.dsDefault.Db.GetGuidNE(AppointmentsSelect2, 0, m__AppointmentGUIDIsNull)
                Me.m_AppointmentStartTime = Me.dsDefault.Db.GetDateTime(AppointmentsSelect2, 1, m__AppointmentStartTimeIsNull)
                Me.m_AppointmentDate = Me.dsDefault.Db.GetDateTime(AppointmentsSelect2, 2, m__AppointmentDateIsNull)
                Me.m_PractitionerFirstName = Me.dsDefault.Db.GetString(AppointmentsSelect2, 3, m__PractitionerFirstNameIsNull)
                Me.m_PractitionerLastName = Me.dsDefault.Db.GetString(AppointmentsSelect2, 4, m__PractitionerLastNameIsNull)
                Me.m_PractitionerTitleGUID = Me.dsDefault.Db.GetGuid(AppointmentsSelect2, 5, m__PractitionerTitleGUIDIsNull)
                Me.m_Title = Me.dsDefault.Db.GetString(AppointmentsSelect2, 6, m__TitleIsNull)
                Me.m_LabelID = Me.dsDefault.Db.GetInt32(AppointmentsSelect2, 7, m__LabelIDIsNull)
                Me.m_Location = Me.dsDefault.Db.GetString(AppointmentsSelect2, 8, m__LocationIsNull)
                Me.m_LocationAddressLine1 = Me.dsDefault.Db.GetString(AppointmentsSelect2, 9, m__LocationAddressLine1IsNull)
                Me.m_LocationAddressLine2 = Me.dsDefault.Db.GetString(AppointmentsSelect2, 10, m__LocationAddressLine2IsNull)
                Me.m_PostcodeGUID = Me.dsDefault.Db.GetGuidNE(AppointmentsSelect2, 11, m__PostcodeGUIDIsNull)
                Me.m_Postcode = Me.dsDefault.Db.GetString(AppointmentsSelect2, 12, m__PostcodeIsNull)
                Me.m_LocationPhone = Me.dsDefault.Db.GetString(AppointmentsSelect2, 13, m__LocationPhoneIsNull)
                Me.m_LocationEmail = Me.dsDefault.Db.GetStringNE(AppointmentsSelect2, 14, m__LocationEmailIsNull)
                Me.m_LocationFax = Me.dsDefault.Db.GetString(AppointmentsSelect2, 15, m__LocationFaxIsNull)
                Me.m_Suburb = Me.dsDefault.Db.GetString(AppointmentsSelect2, 16, m__SuburbIsNull)
                Me.m_ClientGUID = Me.dsDefault.Db.GetGuidNE(AppointmentsSelect2, 17, m__ClientGUIDIsNull)
                Me.m_ClientLastUpdatedBy = Me.dsDefault.Db.GetInt32(AppointmentsSelect2, 18, m__ClientLastUpdatedByIsNull)
                Me.m_UserTitleGUID = Me.dsDefault.Db.GetGuid(AppointmentsSelect2, 19, m__UserTitleGUIDIsNull)
                Me.m_PractitionerID = Me.dsDefault.Db.GetInt32(AppointmentsSelect2, 20, m__PractitionerIDIsNull)
                Me.m_ClientLastUpdatedBy = Me.dsDefault.Db.GetInt32(AppointmentsSelect2, 18, m__ClientLastUpdatedByIsNull)
                Me.m_UserTitleGUID = Me.dsDefault.Db.GetGuid(AppointmentsSelect2, 19, m__UserTitleGUIDIsNull)
                Me.m_Title = Me.dsDefault.Db.GetString(AppointmentsSelect2, 6, m__TitleIsNull)
                Me.m_PractitionerFirstName = Me.dsDefault.Db.GetString(AppointmentsSelect2, 3, m__PractitionerFirstNameIsNull)
                Me.m_PractitionerLastName = Me.dsDefault.Db.GetString(AppointmentsSelect2, 4, m__PractitionerLastNameIsNull)
                Me.m_PractitionerTitleGUID = Me.dsDefault.Db.GetGuid(AppointmentsSelect2, 5, m__PractitionerTitleGUIDIsNull)
                Me.m_Location = Me.dsDefault.Db.GetString(AppointmentsSelect2, 8, m__LocationIsNull)
                Me.m_LocationAddressLine1 = Me.dsDefault.Db.GetString(AppointmentsSelect2, 9, m__LocationAddressLine1IsNull)
                Me.m_LocationAddressLine2 = Me.dsDefault.Db.GetString(AppointmentsSelect2, 10, m__LocationAddressLine2IsNull)
                Me.m_PostcodeGUID = Me.dsDefault.Db.GetGuidNE(AppointmentsSelect2, 11, m__PostcodeGUIDIsNull)
                Me.m_LocationPhone = Me.dsDefault.Db.GetString(AppointmentsSelect2, 13, m__LocationPhoneIsNull)
                Me.m_LocationEmail = Me.dsDefault.Db.GetStringNE(AppointmentsSelect2, 14, m__LocationEmailIsNull)
                Me.m_LocationFax = Me.dsDefault.Db.GetString(AppointmentsSelect2, 15, m__LocationFaxIsNull)
                Me.m_Postcode = Me.dsDefault.Db.GetString(AppointmentsSelect2, 12, m__PostcodeIsNull)
                Me.m_Suburb = Me.dsDefault.Db.GetString(AppointmentsSelect2, 16, m__SuburbIsNull)

                ' Both parts are needed: first name "Ann" and last name "Lee" give "Ann Lee".
                If m__PractitionerFirstNameIsNull = False AndAlso m__PractitionerLastNameIsNull = False Then
                    m_PractitionerFullName = m_PractitionerFirstName & " " & m_PractitionerLastName
                End If


                ' NewAppointmentsRow gives a detached row with the table's columns, which are then
                ' set by name.
                Me.rowAppointments = DoctorLetterDataSet.Appointments.NewAppointmentsRow
                ' IIf evaluates both branches and picks DBNull when the flag says the column was
                ' null; the column names must exist in the typed Appointments table.
                rowAppointments("AppointmentGUID") = IIf(m__AppointmentGUIDIsNull = True, Convert.DBNull, m_AppointmentGUID)
                rowAppointments("AppointmentStartTime") = IIf(m__AppointmentStartTimeIsNull = True, Convert.DBNull, m_AppointmentStartTime)
                rowAppointments("AppointmentDate") = IIf(m__AppointmentDateIsNull = True, Convert.DBNull, m_AppointmentDate)
                rowAppointments("PractitionerFirstName") = IIf(m__PractitionerFirstNameIsNull = True, Convert.DBNull, m_PractitionerFirstName)
                rowAppointments("PractitionerLastName") = IIf(m__PractitionerLastNameIsNull = True, Convert.DBNull, m_PractitionerLastName)
                ' Assigned directly, so this column is never DBNull; a missing name leaves "" or
                ' an earlier row's value.
                rowAppointments.PractitionerFullName = m_PractitionerFullName
                rowAppointments("PractitionerTitleGUID") = IIf(m__PractitionerTitleGUIDIsNull = True, Convert.DBNull, m_PractitionerTitleGUID)
                rowAppointments("Title") = IIf(m__TitleIsNull = True, Convert.DBNull, m_Title)
                rowAppointments("LabelID") = IIf(m__LabelIDIsNull = True, Convert.DBNull, m_LabelID)
                rowAppointments("Location") = IIf(m__LocationIsNull = True, Convert.DBNull, m_Location)
                rowAppointments("LocationAddressLine1") = IIf(m__LocationAddressLine1IsNull = True, Convert.DBNull, m_LocationAddressLine1)
                rowAppointments("LocationAddressLine2") = IIf(m__LocationAddressLine2IsNull = True, Convert.DBNull, m_LocationAddressLine2)
                rowAppointments("PostcodeGUID") = IIf(m__PostcodeGUIDIsNull = True, Convert.DBNull, m_PostcodeGUID)
                rowAppointments("Postcode") = IIf(m__PostcodeIsNull = True, Convert.DBNull, m_Postcode)
                rowAppointments("LocationPhone") = IIf(m__LocationPhoneIsNull = True, Convert.DBNull, m_LocationPhone)
                rowAppointments("LocationEmail") = IIf(m__LocationEmailIsNull = True, Convert.DBNull, m_LocationEmail)
                rowAppointments("LocationFax") = IIf(m__LocationFaxIsNull = True, Convert.DBNull, m_LocationFax)
                ' The table column is LocationSuburb, filled from T7.[Suburb].
                rowAppointments("LocationSuburb") = IIf(m__SuburbIsNull = True, Convert.DBNull, m_Suburb)
                AddRowAppointments()
                rowCount += 1
                Exit While
            End While
            ' The reader is closed and the store disposed here, and Fill's Finally calls Cleanup
            ' again.
            AppointmentsSelect2.Close()
            Cleanup()
        End Sub


        ''' <summary>
        ''' The cleanup action.
        ''' </summary>
        Protected Sub Cleanup()
            ' Disposes the DataStore held for this adapter; it runs after every fill and every
            ' count.
            dsDefault.Dispose()
        End Sub


        ''' <summary>
        ''' Adds a row AppointmentsRow which has defined Primary Key.
        ''' </summary>
        Private Sub AddRowAppointments()
            ' AcceptChanges right after adding marks the row Unchanged, so the data set holds no
            ' pending inserts.
            Me.DoctorLetterDataSet.Appointments.AddAppointmentsRow(Me.rowAppointments)
            Me.rowAppointments.AcceptChanges()
        End Sub


        ''' <summary>
        ''' Get and Set the filter condition after the where clause.
        ''' </summary>
        Public Property Filter() As String Implements IDoctorLetterDataDataAdapter.Filter
            Get
                Return filterCondition
            End Get
            Set(ByVal Value As String)
                filterCondition = Value
                ' The derived string is computed when Filter is set and read the next time a query
                ' is built; the getter returns the raw text.
                filterString = QueryHelper.AddFilterString(filterCondition)
            End Set
        End Property


        ''' <summary>
        ''' Initializes the array with default element.
        ''' </summary>
        Private Sub Init_order_Appointments()
            ' Default sort is AppointmentGUID ascending; assigning Order replaces the whole list.
            Me.Order = New ArrayList
            Me.Order.Add(New OrderAttribute(Attribute.AppointmentGUID, True))
        End Sub


        ''' <summary>
        ''' Gets the result column name of the attribute.
        ''' </summary>
        Public Shared Function GetAttributeName(ByVal attribute As Attribute) As String
            ' The enum value is used as an array index, so a value outside 0 to 16 throws
            ' IndexOutOfRangeException.
            Return attributeNames(attribute)
        End Function


        ''' <summary>
        ''' Initialize the resource managers and the field values
        ''' </summary>
        Private Sub Initialize()
            resourceManager = Deklarit.Utils.ResourceManager.Instance
            Me.resourceManagerTables = New System.Resources.ResourceManager("Tables", System.Reflection.Assembly.GetExecutingAssembly)

            ' Cleared here and set again by the caller after Initialize returns.
            Me.AV8Appoint = Guid.Empty

            scmdbuf = ""
            m_WhereString = ""

            ' Every buffer and flag is reset so that nothing from an earlier fill reaches the new
            ' rows: strings become "", Guids Guid.Empty, dates DateTime.MinValue, numbers 0, and
            ' flags False.
            m_RecordCount = 0
            m__AppointmentGUIDIsNull = False
            m_AppointmentGUID = Guid.Empty
            m__AppointmentStartTimeIsNull = False
            m_AppointmentStartTime = DateTime.MinValue
            m__AppointmentDateIsNull = False
            m_AppointmentDate = DateTime.MinValue
            m__PractitionerFirstNameIsNull = False
            m_PractitionerFirstName = ""
            m__PractitionerLastNameIsNull = False
            m_PractitionerLastName = ""
            m__PractitionerTitleGUIDIsNull = False
            m_PractitionerTitleGUID = Guid.Empty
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
            m_PostcodeGUID = Guid.Empty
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
            m_ClientGUID = Guid.Empty
            m__ClientLastUpdatedByIsNull = False
            m_ClientLastUpdatedBy = 0
            m__UserTitleGUIDIsNull = False
            m_UserTitleGUID = Guid.Empty
            m__PractitionerIDIsNull = False
            m_PractitionerID = 0
            m_PractitionerFullName = ""

            ' Read from the thread's named slot only when no transaction is set; if the slot is
            ' empty, Transaction stays Nothing, and once a value is taken it stays on the instance
            ' for later calls.
            If Me.Transaction Is Nothing Then
                Me.Transaction = System.Threading.Thread.GetData(System.Threading.Thread.GetNamedDataSlot(DeklaritTransaction.TransactionSlotName))
            End If
        End Sub


        ''' <summary>
        ''' The valid attritubes as "a persistent class".
        ''' </summary>
        Public Enum Attribute
            ''' <summary>
            ''' Each member's value indexes attributeNames, so the members must stay in the same
            ''' order as that array.
            ''' </summary>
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
            LocationSuburb
        End Enum
    End Class
End Namespace
