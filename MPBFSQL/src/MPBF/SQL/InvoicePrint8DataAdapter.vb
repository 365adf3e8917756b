Imports System.Text
Imports System.Data.Common
Imports Deklarit.Data
Imports Deklarit.Utils

Namespace MPBF.SQL

    ''' <summary>
    ''' Loads the Appointments rows for one AppointmentGUID into an InvoicePrint8DataSet. It only
    ''' reads, and Update always throws.
    ''' </summary>
    Public Class InvoicePrint8DataAdapter
        Implements System.Data.IDataAdapter, IInvoicePrint8DataAdapter

        ''' <summary>
        ''' Each value indexes attributeNames, so the two must stay in the same order.
        ''' </summary>
        Enum Attribute
            AppointmentGUID = 0
            AppointmentDate = 1
            AppointmentStartTime = 2
            AppointmentEndTime = 3
            AppointmentNotes = 4
        End Enum

        Class OrderAttribute
            Public OrderAttributeName As Attribute
            Public OrderAttributeAscending As Boolean
            Public OrderAttributeString As String

            Sub New(ByVal orderAttributeName As Attribute, ByVal orderAttributeAscending As Boolean)
                MyBase.New()
                Me.OrderAttributeName = orderAttributeName
                Me.OrderAttributeAscending = orderAttributeAscending
                Me.OrderAttributeString = attributeNames(Me.OrderAttributeName)
            End Sub

            Sub New(ByVal orderAttributeName As Attribute)
                MyBase.New()
                Me.OrderAttributeName = orderAttributeName
                Me.OrderAttributeAscending = True
                Me.OrderAttributeString = attributeNames(Me.OrderAttributeName)
            End Sub
        End Class 'OrderAttribute

        ''' <summary>
        ''' If this is still Nothing when Fill or FillPage runs, Initialize takes the transaction
        ''' from the thread's named data slot.
        ''' </summary>
        Private daCurrentTransaction As System.Data.IDbTransaction

        ' handle the filter
        Private filterCondition, filterString, filterStringCond As String
        Private orderString, reverseOrderString As String 'memo last orderstring in order to be able to generate request for reverse order stream 
        Private orderArray As ArrayList

        ' Returns the current value of the transaction
        Public Property Transaction() As System.Data.IDbTransaction

            Get
                ' Get Transaction object / NOTHING
                Transaction = daCurrentTransaction
            End Get

            Set(ByVal Value As System.Data.IDbTransaction)
                ' Allows User to manually set the value of the transaction
                daCurrentTransaction = Value
            End Set
        End Property

        Public Sub New()
            MyBase.New()
            dsDefault = New Deklarit.Data.DataStore(New Deklarit.Data.SqlServer2005Handler(), "System.Data.SqlClient", Configuration.ConnectionString, DeklaritTransaction.TransactionSlotName)
            Init_order_Appointments()
            orderString = GetOrderString(Order, True)
            'memo last orderstring in order to be able to generate request for reverse order stream 
            reverseOrderString = GetOrderString(Order, False)
        End Sub

        Public Property Order() As ArrayList

            Get
                Order = orderArray
            End Get

            Set(ByVal Value As ArrayList)
                orderArray = Value
            End Set
        End Property

        ' handle the orderArray;  return the orderstring

        Public Shared Function GetOrderString(ByVal ListOrder As ArrayList, ByVal AscendingOrder As Boolean) As String
            ' ListOrder est une arraylist de OrderAttribute
            Dim CurrentString As String = ""
            Dim Current1 As OrderAttribute
            Dim CurrentConcat As String = ""
            ' Example: AppointmentDate descending alone, asked with True, gives " ORDER BY
            ' TM1.[AppointmentDate] DESC". With False it gives no DESC. An empty list gives "".
            If ListOrder.Count > 0 Then
                CurrentConcat = " ORDER BY "
            End If
            Dim elem As IEnumerator = Nothing
            Try
                elem = ListOrder.GetEnumerator
                While elem.MoveNext
                    Current1 = CType(elem.Current, OrderAttribute)

                    ' DESC is written whenever an attribute's own direction differs from the one
                    ' requested, so False reverses every column.
                    If Current1.OrderAttributeAscending = AscendingOrder Then
                        CurrentString = CurrentString & CurrentConcat & " " & Current1.OrderAttributeString
                    Else
                        CurrentString = CurrentString & CurrentConcat & " " & Current1.OrderAttributeString & " DESC"
                    End If

                    CurrentConcat = ", "
                End While
            Finally
                If TypeOf elem Is IDisposable Then
                    TryCast(elem, IDisposable).Dispose()
                End If
            End Try
            Return CurrentString
        End Function

        Public Property MissingMappingAction() As MissingMappingAction Implements IDataAdapter.MissingMappingAction

            Get
                ' Gets how a missing table mapping is handled.
                MissingMappingAction = System.Data.MissingMappingAction.Passthrough
            End Get

            Set(ByVal Value As System.Data.MissingMappingAction)
            End Set
        End Property

        ' Gets or sets a value that specifies how to handle schema mapping. 
        Public Property MissingSchemaAction() As MissingSchemaAction Implements IDataAdapter.MissingSchemaAction

            Get
                MissingSchemaAction = System.Data.MissingSchemaAction.Ignore
            End Get

            Set(ByVal Value As System.Data.MissingSchemaAction)
            End Set
        End Property

        ' Gets a collection that provides the master mapping between the DataReader, DataRows and a DataSet table.
        Public ReadOnly Property TableMappings() As ITableMappingCollection Implements IDataAdapter.TableMappings

            Get
                Dim tableMappings1 As ITableMappingCollection
                Dim TableMappingsCol As New DataTableMappingCollection
                tableMappings1 = TableMappingsCol
                Return tableMappings1
            End Get
        End Property

        Public Overridable Function FillSchema(ByVal dataSet As DataSet, ByVal schemaType As SchemaType) As DataTable() Implements IDataAdapter.FillSchema
            Dim FillSchemaReturn As DataTable()
            ReDim FillSchemaReturn(dataSet.Tables.Count - 1)
            dataSet.Tables.CopyTo(FillSchemaReturn, 0)
            Return FillSchemaReturn
        End Function

        ' Updates the values in the database from the values in the DataSet. not implemented

        ' Part of IDataAdapter interface
        Public Overridable Function Update(ByVal dataSet As DataSet) As Integer Implements IDataAdapter.Update
            ' The adapter never writes back, so any Update call throws.
            Throw New InvalidOperationException
        End Function

        ' Gets the parameters to use when filling a DataSet from a database

        Public Overridable Function GetFillParameters() As IDataParameter() Implements IDataAdapter.GetFillParameters
            ' The parameter is built once through the SqlClient provider factory and then kept.
            ' Its name has no @ prefix, unlike the command parameter.
            If fillDataParameters Is Nothing Then
                Dim dFactory As DbProviderFactory = DbProviderFactories.GetFactory("System.Data.SqlClient")
                Dim p1 As DbParameter
                p1 = dFactory.CreateParameter
                p1.ParameterName = "AppointmentGUID"
                p1.DbType = DbType.Guid
                fillDataParameters = New DbParameter() {p1}
            End If
            Return fillDataParameters
        End Function

        Private Sub SetFillParameters(ByVal appointmentGUID As Guid)
            ' Get Parameters for Fill methods
            If fillDataParameters Is Nothing Then
                Call GetFillParameters()
            End If
            ' set the parameter's value
            fillDataParameters(0).Value = appointmentGUID
        End Sub

        ' Fills a DataSet from a database
        Public Overloads Overridable Function Fill(ByVal dataSet As InvoicePrint8DataSet, ByVal appointmentGUID As Guid) As Integer Implements IInvoicePrint8DataAdapter.Fill
            Initialize()
            ' Initialize must run first, because it picks the transaction passed here.
            Try
                connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
                ' add reference to transaction

                InvoicePrint8Set = dataSet

                SetFillParameters(appointmentGUID)

                ' set range on key attributes
                AV8Appoint = appointmentGUID
                ' The order strings are rebuilt per call, so changes to Order after construction take
                ' effect.
                orderString = GetOrderString(Order, True)
                'memo last orderstring in order to be able to generate request for reverse order stream 
                reverseOrderString = GetOrderString(Order, False)

                ' startRow 0 with maxRows -1 loads every matching row.
                executePrivate(0, -1)
            Finally
                ' Cleanup still runs if the query throws. executePrivate also calls it on success.
                Cleanup()
            End Try
            ' The result is 0 whatever number of rows was loaded. Read the table or call
            ' GetRecordCount for a count.
            Return 0
        End Function

        ' Fills a page of a DataSet from a database
        Public Overloads Overridable Function FillPage(ByVal dataSet As InvoicePrint8DataSet, ByVal appointmentGUID As Guid, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IInvoicePrint8DataAdapter.FillPage
            Initialize()
            Try
                connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
                ' add reference to transaction

                InvoicePrint8Set = dataSet

                SetFillParameters(appointmentGUID)
                ' set range on key attributes
                AV8Appoint = appointmentGUID
                orderString = GetOrderString(Order, True)
                'memo last orderstring in order to be able to generate request for reverse order stream 
                reverseOrderString = GetOrderString(Order, False)

                ' startRow is zero-based and maxRows caps the rows loaded. A negative maxRows
                ' means no cap.
                executePrivate(startRow, maxRows)
            Finally
                Cleanup()
            End Try
            Return 0
        End Function

        Public Overridable Function GetRecordCount(ByVal appointmentGUID As Guid) As Integer Implements IInvoicePrint8DataAdapter.GetRecordCount
            ' return a record count corresponding to a complete reading.
            ' set range on key attributes
            Try
                SetFillParameters(appointmentGUID)

                ' The count applies Filter, as Fill does.
                GetRecordCount = GetInternalRecordCount(appointmentGUID)
            Finally
                Cleanup()
            End Try
        End Function

        Private Function GetInternalRecordCount(ByVal appointmentGUID As Guid) As Integer
            ' Initialize is not called here, so the transaction is whatever Transaction holds: one
            ' set by hand, one kept from an earlier fill, or Nothing.
            connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

            Dim m_WhereString As String : m_WhereString = " WHERE " & filterString & "  TM1.[AppointmentGUID] = @AppointmentGUID"

            scmdbuf = "SELECT COUNT(*) FROM [Appointments] TM1" & m_WhereString & "  "

            cmAppointmentsSelect1 = connDefault.GetCommand(scmdbuf, False)

            If (cmAppointmentsSelect1.IDbCommand.Parameters.Count = 0) Then
                Call cmAppointmentsSelect1.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@AppointmentGUID", System.Data.DbType.Guid))
            End If

            Call cmAppointmentsSelect1.SetParameter(0, appointmentGUID)

            cmAppointmentsSelect1.ErrorMask = (cmAppointmentsSelect1.ErrorMask Or Deklarit.Data.ErrorMask.NoRowsAffectedIsNotAnError)

            AppointmentsSelect1 = cmAppointmentsSelect1.FetchData

            ' A null first column is counted as 0.
            If AppointmentsSelect1.IsDBNull(0) Then
                m_RecordCount = 0
            Else
                m_RecordCount = AppointmentsSelect1.GetInt32(0)
            End If

            AppointmentsSelect1.Close()

            GetInternalRecordCount = m_RecordCount
        End Function

        ' Fills a DataSet from a database
        Public Overloads Overridable Function Fill(ByVal dataSet As DataSet) As Integer Implements IDataAdapter.Fill, IInvoicePrint8DataAdapter.Fill
            ' A DataSet that is not an InvoicePrint8DataSet is filled through a new one and merged.
            If dataSet Is Nothing Then
                Throw New ArgumentNullException("dataSet")
            End If
            InvoicePrint8Set = TryCast(dataSet, InvoicePrint8DataSet)

            If Not InvoicePrint8Set Is Nothing Then
                Return Fill(InvoicePrint8Set)
            Else
                InvoicePrint8Set = New InvoicePrint8DataSet
                Fill(InvoicePrint8Set)
                dataSet.Merge(InvoicePrint8Set)
                Return 0
            End If
        End Function

        ' Fills a page of a DataSet from a database
        Public Overloads Overridable Function FillPage(ByVal dataSet As DataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IInvoicePrint8DataAdapter.FillPage
            InvoicePrint8Set = TryCast(dataSet, InvoicePrint8DataSet)

            If Not InvoicePrint8Set Is Nothing Then
                Return FillPage(InvoicePrint8Set, startRow, maxRows)
            Else
                InvoicePrint8Set = New InvoicePrint8DataSet
                FillPage(InvoicePrint8Set, startRow, maxRows)
                dataSet.Merge(InvoicePrint8Set)
                Return 0
            End If
        End Function

        ' extract the appointmentGUID of fillDataParameters
        Public Overloads Overridable Function Fill(ByVal dataSet As InvoicePrint8DataSet) As Integer Implements IInvoicePrint8DataAdapter.Fill
            ' The keyless overloads reuse the GUID stored in fillDataParameters by an earlier
            ' keyed call. With none stored they throw ArgumentException.
            If (Not (fillDataParameters) Is Nothing) Then
                Fill(dataSet, New Guid(fillDataParameters(0).Value.ToString))
            Else
                Throw New System.ArgumentException
            End If
            Return 0
        End Function

        ' extract the appointmentGUID of fillDataParameters
        Public Overloads Overridable Function FillPage(ByVal dataSet As InvoicePrint8DataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IInvoicePrint8DataAdapter.FillPage
            If (Not (fillDataParameters) Is Nothing) Then
                FillPage(dataSet, New Guid(fillDataParameters(0).Value.ToString), startRow, maxRows)
            Else
                Throw New System.ArgumentException
            End If
            Return 0
        End Function

        Sub executePrivate(ByVal startRow As Integer, ByVal maxRows As Integer)
            ' filterString goes in unchanged ahead of the key test. When it is Nothing it joins as
            ' empty.
            Dim m_WhereString As String : m_WhereString = " WHERE " & filterString & "  TM1.[AppointmentGUID] = @AppointmentGUID"

            ' There are three query shapes. A negative maxRows reads all rows. startRow 0 uses TOP
            ' maxRows. Any other start uses a ROW_NUMBER page.
            If maxRows >= 0 Then
                If startRow = 0 Then
                    ' maxRows 0 gives TOP 0, which returns no rows.
                    scmdbuf = "SELECT TOP " & maxRows.ToString() & "  TM1.[AppointmentGUID], TM1.[AppointmentDate], TM1.[AppointmentStartTime], TM1.[AppointmentEndTime], TM1.[AppointmentNotes] " & " FROM [Appointments] TM1" & m_WhereString & "" & orderString & ""
                Else
                    Dim sWhereSep As String

                    sWhereSep = IIf(m_WhereString.TrimEnd(" ") = "".TrimEnd(" "), " WHERE ", " AND ")
                    ' Example: startRow 20, maxRows 10 gives DK_PAGENUM BETWEEN 21 AND 30. SQL
                    ' Server needs an ORDER BY inside OVER, so Order must not be empty here.
                    scmdbuf = " SELECT * FROM ( SELECT  TM1.[AppointmentGUID], TM1.[AppointmentDate], TM1.[AppointmentStartTime], TM1.[AppointmentEndTime], TM1.[AppointmentNotes], ROW_NUMBER() OVER " & _
                                                            " ( " & orderString & " ) AS DK_PAGENUM  " & _
                                                            " FROM [Appointments] TM1 " & m_WhereString & " ) AS DK_PAGE WHERE DK_PAGENUM BETWEEN " & (startRow + 1).ToString() & " AND " & (startRow + maxRows).ToString()
                End If
            Else
                scmdbuf = "SELECT TM1.[AppointmentGUID], TM1.[AppointmentDate], TM1.[AppointmentStartTime], TM1.[AppointmentEndTime], TM1.[AppointmentNotes] FROM [Appointments] TM1" & m_WhereString & "" & orderString & " "
            End If

            cmAppointmentsSelect2 = connDefault.GetCommand(scmdbuf, False)

            ' The parameter is added only when the command has none, so a reused command does not
            ' get a duplicate @AppointmentGUID.
            If (cmAppointmentsSelect2.IDbCommand.Parameters.Count = 0) Then
                Call cmAppointmentsSelect2.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@AppointmentGUID", System.Data.DbType.Guid))
            End If

            Call cmAppointmentsSelect2.SetParameter(0, AV8Appoint)

            ' No matching appointment leaves the table untouched rather than raising an error.
            cmAppointmentsSelect2.ErrorMask = (cmAppointmentsSelect2.ErrorMask Or Deklarit.Data.ErrorMask.NoRowsAffectedIsNotAnError)

            AppointmentsSelect2 = cmAppointmentsSelect2.FetchData

            ' loop on all data, add rows to datatable if we are in the limit (=> maxRows)
            Dim i As Integer

            i = 0

            ' With maxRows -1, i never equals it, so every row is read. A positive maxRows stops
            ' after that many rows.
            While cmAppointmentsSelect2.HasMoreRows AndAlso i <> maxRows
                m_AppointmentGUID = dsDefault.Db.GetGuidNE(AppointmentsSelect2, 0, m__AppointmentGUIDIsNull)

                m_AppointmentDate = dsDefault.Db.GetDateTime(AppointmentsSelect2, 1, m__AppointmentDateIsNull)

                m_AppointmentStartTime = dsDefault.Db.GetDateTime(AppointmentsSelect2, 2, m__AppointmentStartTimeIsNull)

                m_AppointmentEndTime = dsDefault.Db.GetDateTime(AppointmentsSelect2, 3, m__AppointmentEndTimeIsNull)

                m_AppointmentNotes = dsDefault.Db.GetString(AppointmentsSelect2, 4, m__AppointmentNotesIsNull)

                ' The row comes from the table's factory so it has the table's schema. It is only
                ' added after every column is set.
                rowAppointments = InvoicePrint8Set.Appointments.NewAppointmentsRow()

                ' Put Select Fields in the dataset row
                rowAppointments("AppointmentGUID") = IIf(m__AppointmentGUIDIsNull, Convert.DBNull, m_AppointmentGUID)

                rowAppointments("AppointmentDate") = IIf(m__AppointmentDateIsNull, Convert.DBNull, m_AppointmentDate)

                rowAppointments("AppointmentStartTime") = IIf(m__AppointmentStartTimeIsNull, Convert.DBNull, m_AppointmentStartTime)

                rowAppointments("AppointmentEndTime") = IIf(m__AppointmentEndTimeIsNull, Convert.DBNull, m_AppointmentEndTime)

                rowAppointments("AppointmentNotes") = IIf(m__AppointmentNotesIsNull, Convert.DBNull, m_AppointmentNotes)

                ' Add the initialized row to the table
                AddRowAppointments()

                i = i + 1

                ' The next Read decides whether the loop goes on. A false result ends it even when
                ' the cap has not been reached.
                cmAppointmentsSelect2.HasMoreRows = AppointmentsSelect2.Read
            End While

            AppointmentsSelect2.Close()

            Cleanup()
        End Sub

        ' the datastore must be cleaned-up after the fill or page is complete
        Protected Sub Cleanup()
            ' Dispose the datastores
            dsDefault.Dispose()
        End Sub

        ' Add the initialized row to the table
        Private Sub AddRowAppointments()
            InvoicePrint8Set.Appointments.AddAppointmentsRow(rowAppointments)
            ' AcceptChanges marks the loaded row Unchanged, so it does not show up as an insert.
            rowAppointments.AcceptChanges()
        End Sub

        ' handle the filter

        Public Property Filter() As String Implements IInvoicePrint8DataAdapter.Filter

            Get
                Filter = filterCondition
            End Get

            Set(ByVal Value As String)
                filterCondition = Value
                ' translate condition into SQL string
                filterString = Deklarit.Data.QueryHelper.AddFilterString(filterCondition)
            End Set
        End Property

        Private rowAppointments As InvoicePrint8DataSet.AppointmentsRow
        Private m_RecordCount As Integer
        Private scmdbuf As String

        ' where_string to use in requests
        Private m_WhereString As String

        Private sWhereSep As String

        Private m_AppointmentStartTime As Date

        Private m_AppointmentEndTime As Date

        Private m_AppointmentDate As Date

        ' a variable fieldIsNull for each field which can be Null
        Private m__AppointmentGUIDIsNull As Boolean
        ' field AppointmentDate
        Private m__AppointmentDateIsNull As Boolean
        ' field AppointmentStartTime
        Private m__AppointmentStartTimeIsNull As Boolean
        ' field AppointmentEndTime
        Private m__AppointmentEndTimeIsNull As Boolean
        ' field AppointmentNotes
        Private m__AppointmentNotesIsNull As Boolean

        Private m_AppointmentNotes As String

        Private AV8Appoint As Guid

        Private m_AppointmentGUID As Guid

        Private dsDefault As Deklarit.Data.DataStore
        ' definition of sql related variable for resource manager
        Private resourceManager As System.Resources.ResourceManager
        Private resourceManagerTables As System.Resources.ResourceManager

        Dim connDefault As Deklarit.Data.ReadWriteConnection

        Dim cmAppointmentsSelect1 As Deklarit.Data.ReadWriteCommand

        Dim AppointmentsSelect1 As System.Data.IDataReader

        Dim cmAppointmentsSelect2 As Deklarit.Data.ReadWriteCommand

        Dim AppointmentsSelect2 As System.Data.IDataReader

        Public Shared Function GetAttributeName(ByVal attribute As Attribute) As String
            ' translate a value of enum Attribute to a string
            Return (attributeNames(CType(attribute, Integer)))
        End Function

        ' name of attribute in sql (in TM1 query)
        Private Shared attributeNames() As String = New String() {"TM1.[AppointmentGUID]", "TM1.[AppointmentDate]", "TM1.[AppointmentStartTime]", "TM1.[AppointmentEndTime]", "TM1.[AppointmentNotes]"}

        ' initialize the default order of the class

        Private Sub Init_order_Appointments()
            ' clean list
            Order = New ArrayList
            ' if no order are specified, insert orders with the key if any
            Call Order.Add(New OrderAttribute(Attribute.AppointmentGUID, True))
        End Sub

        ' perform variables initialization (called by Fill and FillPage)

        Private Sub Initialize()
            ' definition of sql related variable for resource manager
            resourceManager = Deklarit.Utils.ResourceManager.Instance
            resourceManagerTables = New System.Resources.ResourceManager("Tables", System.Reflection.Assembly.GetExecutingAssembly())

            ' These reset per-call state, so values from an earlier fill do not leak into this
            ' one.
            AV8Appoint = Guid.Empty
            scmdbuf = ""
            m_WhereString = ""
            m_RecordCount = 0
            sWhereSep = ""
            m__AppointmentGUIDIsNull = False
            m_AppointmentGUID = Guid.Empty
            ' field AppointmentDate
            m__AppointmentDateIsNull = False
            m_AppointmentDate = Date.MinValue
            ' field AppointmentStartTime
            m__AppointmentStartTimeIsNull = False
            m_AppointmentStartTime = Date.MinValue
            ' field AppointmentEndTime
            m__AppointmentEndTimeIsNull = False
            m_AppointmentEndTime = Date.MinValue
            ' field AppointmentNotes
            m__AppointmentNotesIsNull = False
            m_AppointmentNotes = ""
            ' The thread slot is read only while Transaction is Nothing. A transaction set by hand
            ' or picked up by an earlier fill is kept for later calls.
            If Me.Transaction Is Nothing Then
                'the user has not manually set a value for the transaction
                Me.Transaction = DirectCast(System.Threading.Thread.GetData(System.Threading.Thread.GetNamedDataSlot(DeklaritTransaction.TransactionSlotName)), IDbTransaction)
            End If
        End Sub

#Region " Helper method"

        Private InvoicePrint8Set As InvoicePrint8DataSet

#End Region

#Region " IDataAdapter interface"

        Private fillDataParameters() As System.Data.Common.DbParameter

#End Region

    End Class

End Namespace
