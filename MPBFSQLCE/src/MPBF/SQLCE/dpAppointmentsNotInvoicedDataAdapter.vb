' Reads appointments that are not yet invoiced and are dated before today from a SQL Server
' Compact database into a typed dpAppointmentsNotInvoicedDataSet, as a read-only IDataAdapter.
' Fill and FillPage reset per-row state, open a connection from the data store and rebuild the
' ORDER BY text from Order before calling executePrivate. executePrivate runs one joined SELECT
' built from Filter and Order, skips rows for paging, and copies each remaining qualifying row
' into a new Appointments row. GetRecordCount runs a matching COUNT query. Every entry point ends
' by disposing the data store through Cleanup.
Imports System.Data.SqlServerCe
Imports Deklarit.Data
Imports Deklarit.Utils
Imports System.Reflection

Namespace MPBF.SQLCE
''' <summary>
''' Keeps the state of one fill in instance fields: the target set, the connection, the commands and
''' readers, and the current row's column values with their null flags. One instance should
''' therefore not run two fills at the same time.
''' </summary>
Public Class dpAppointmentsNotInvoicedDataAdapter
    Implements System.Data.IDataAdapter
    Implements IdpAppointmentsNotInvoicedDataAdapter


#Region " Attributes "

    ''' <summary>
    ''' Typed set that receives the rows; it is replaced by each Fill or FillPage call.
    ''' </summary>
    Private dpAppointmentsNotInvoicedSet As dpAppointmentsNotInvoicedDataSet

    ''' <summary>
    ''' Transaction the connection is obtained with; if still Nothing, Initialize takes it from the
    ''' thread's named transaction slot.
    ''' </summary>
    Private daCurrentTransaction As System.Data.IDbTransaction
    ''' <summary>
    ''' Raw text last assigned through Filter.
    ''' </summary>
    Private filterCondition As String
    ''' <summary>
    ''' Filter text after QueryHelper.AddFilterString; it goes directly in front of the invoiced
    ''' test in both WHERE clauses.
    ''' </summary>
    Private filterString As String
    Private filterStringCond As String
    ''' <summary>
    ''' Ascending form of the ORDER BY clause, recomputed from Order at the start of every fill.
    ''' </summary>
    Private orderString As String
    ''' <summary>
    ''' The same ordering with every direction flipped.
    ''' </summary>
    Private reverseOrderString As String

    ''' <summary>
    ''' Holds OrderAttribute items, in priority order.
    ''' </summary>
    Private orderArray As System.Collections.ArrayList

    ''' <summary>
    ''' Created empty on first request and then returned on every later call.
    ''' </summary>
    Private fillDataParameters() As SqlCeParameter
    ''' <summary>
    ''' Row under construction; executePrivate replaces it with a fresh row for each row it adds.
    ''' </summary>
    Private rowAppointments As dpAppointmentsNotInvoicedDataSet.AppointmentsRow


    ''' <summary>
    ''' Result of the last count query, or 0 when that query returned a null.
    ''' </summary>
    Private m_RecordCount As Int32

    ''' <summary>
    ''' SQL text of the command built most recently.
    ''' </summary>
    Private scmdbuf As String

#End Region

#Region "Declaration Section"

    Private m_WhereString As String

    '''Variable to hold value for column
    Private m_AppointmentDate As Date
    ''' <summary>
    ''' Each IsNull flag is passed along with its column read and is later checked to decide between
    ''' the value and DBNull when the row is filled.
    ''' </summary>
    Private m__AppointmentGUIDIsNull As Boolean
    Private m__ClientGUIDIsNull As Boolean
    Private m__AppointmentDateIsNull As Boolean
    Private m__ItemDescriptionIsNull As Boolean
    Private m__AppointmentGLGUIDIsNull As Boolean
    Private m__AppointmentInvoicedIsNull As Boolean
    Private m_AppointmentInvoiced As Boolean
    Private m__FriendlyClientIDIsNull As Boolean
    Private m__PreferredNameIsNull As Boolean
    Private m__AppointmentItemGUIDIsNull As Boolean
    Private m__LastNameIsNull As Boolean
    Private m__FirstNameIsNull As Boolean
    Private m_ItemDescription As String
    Private m_FriendlyClientID As String
    Private m_PreferredName As String
    Private m_LastName As String
    Private m_FirstName As String
    ''' <summary>
    ''' Display names built from LastName and FirstName; left empty unless both parts are non-null.
    ''' </summary>
    Private m_ClientLastFirstName As String
    Private m_ClientFirstLastName As String
    Private m_AppointmentGUID As Guid
    Private m_ClientGUID As Guid
    Private m_AppointmentGLGUID As Guid
    Private m_AppointmentItemGUID As Guid

#Region "Datastore"
    ''' <summary>
    ''' Supplies connections and the column-reading helpers through Db; Cleanup disposes it after
    ''' every fill or count.
    ''' </summary>
    Private dsDefault As DataStore
#End Region

#Region "Resources Manager"
    Private resourceManager As System.Resources.ResourceManager
    Private resourceManagerTables As System.Resources.ResourceManager
#End Region

#End Region

#Region "Connection and Commands"

    ''' <summary>
    ''' Connection for the current call, obtained under daCurrentTransaction.
    ''' </summary>
    Private connDefault As ReadWriteConnection
    ''' <summary>
    ''' Select1 runs the count query; Select2 runs the main row query, and its reader stays open
    ''' across both loops of executePrivate.
    ''' </summary>
    Private cmAppointmentsSelect1 As ReadWriteCommand
    Private AppointmentsSelect1 As IDataReader
    Private cmAppointmentsSelect2 As ReadWriteCommand
    Private AppointmentsSelect2 As IDataReader
    ''' <summary>
    ''' Per-row lookups for client and item, run only for rows that are counted while skipping.
    ''' </summary>
    Private cmClientSelect1 As ReadWriteCommand
    Private ClientSelect1 As IDataReader
    Private cmItemsSelect1 As ReadWriteCommand
    Private ItemsSelect1 As IDataReader

#End Region

#Region "Attribute Names"
    ' Attributes are the attribute names in the DataProvider
    ' ie "DB_Owner.Table.Name"

    Private Shared attributeNames() As String = New String() _
        {"T1.[AppointmentGUID]" _
        , "T1.[ClientGUID]" _
        , "T1.[AppointmentDate]" _
        , "T2.[ItemDescription]" _
        , "T1.[AppointmentGLGUID]" _
        , "T1.[AppointmentInvoiced]" _
        , "T3.[FriendlyClientID]" _
        , "T3.[PreferredName]" _
    }
#End Region

#Region "Enums"

#End Region

#Region " Construction/Destruction "
    ''' <summary>
    ''' The data store is built with the SqlCe handler, the configured connection string and the
    ''' transaction slot name, which is the same slot Initialize reads.
    ''' </summary>
    Public Sub New()

        MyBase.New()

        dsDefault = New DataStore(New SqlCeHandler, Configuration.ConnectionString, DeklaritTransaction.TransactionSlotName)

        ' The default order is empty, so the queries have no ORDER BY unless the caller fills
        ' Order.
        Init_order_Appointments()

        ' Computed here so the fields hold a value before the first fill; each fill recomputes
        ' them.
        orderString = GetOrderString(Order, True)
        reverseOrderString = GetOrderString(Order, False)
    End Sub

#End Region

#Region " Public Properties "
    Public Property Transaction() As System.Data.IDbTransaction
        Get
            Return daCurrentTransaction
        End Get
        Set(ByVal value As System.Data.IDbTransaction)
            daCurrentTransaction = value
        End Set
    End Property

#Region " Order "
    ''' <summary>
    ''' Callers add OrderAttribute items to this list; a replacement list takes effect at the next
    ''' Fill or FillPage.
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
    ''' Builds the ORDER BY text from OrderAttribute items. An attribute whose ascending flag equals
    ''' AscendingOrder is sorted ascending, any other gets DESC, so passing False reverses every
    ''' direction. Example: AppointmentDate ascending then FriendlyClientID descending, with True,
    ''' gives " ORDER BY  T1.[AppointmentDate],  T3.[FriendlyClientID] DESC"; with False the DESC
    ''' moves to AppointmentDate. An empty list gives an empty string.
    ''' </summary>
    Shared Public Function GetOrderString(ByVal ListOrder As System.Collections.ArrayList, ByVal AscendingOrder As Boolean) As String
        Dim ord As OrderAttribute
        Dim OS As String = ""
        Dim OC As String = ""
        If ListOrder.Count > 0 Then
            OC = " ORDER BY "
        End If
        For Each ord In ListOrder
            If ord.OrderAttributeAscending = AscendingOrder Then
                OS &= OC & " " & ord.OrderAttributeString
            Else
                OS &= OC & " " & ord.OrderAttributeString & " DESC"
            End If
            ' After the first item the separator becomes a comma, so " ORDER BY " appears only
            ' once.
            OC = ", "
        Next
        Return OS
    End Function
#End Region

#End Region

#Region " Data Adapter Interface Properties "
    ''' <summary>
    ''' Always reports Passthrough; assigned values are discarded.
    ''' </summary>
    Public Property MissingMappingAction() As System.Data.MissingMappingAction Implements System.Data.IDataAdapter.MissingMappingAction
        Get
            Return System.Data.MissingMappingAction.Passthrough
        End Get
        Set(ByVal Value As System.Data.MissingMappingAction)
        End Set
    End Property

    ''' <summary>
    ''' Always reports Ignore; assigned values are discarded.
    ''' </summary>
    Public Property MissingSchemaAction() As System.Data.MissingSchemaAction Implements System.Data.IDataAdapter.MissingSchemaAction
        Get
            Return System.Data.MissingSchemaAction.Ignore
        End Get
        Set(ByVal Value As System.Data.MissingSchemaAction)
        End Set
    End Property

    ''' <summary>
    ''' Returns a new empty collection on each access, so mappings added to it are not kept.
    ''' </summary>
    Public ReadOnly Property TableMappings() As System.Data.ITableMappingCollection Implements System.Data.IDataAdapter.TableMappings
        Get
            Return New System.Data.Common.DataTableMappingCollection
        End Get
    End Property

#End Region

#Region " Data Adapter Interface Methods "

    ''' <summary>
    ''' Creates no schema: returns an array of the tables the set already has, whatever the schema
    ''' type.
    ''' </summary>
    Public Overridable Function FillSchema(ByVal dataSet As System.Data.DataSet, ByVal schemaType As System.Data.SchemaType) As System.Data.DataTable() Implements System.Data.IDataAdapter.FillSchema
        Dim st(dataSet.Tables.Count - 1) As System.Data.DataTable
        dataSet.Tables.CopyTo(st, 0)
        Return st
    End Function

    ''' <summary>
    ''' The adapter only reads, so any attempt to write changes back throws.
    ''' </summary>
    Public Overridable Function Update(ByVal dataSet As System.Data.DataSet) As Integer Implements System.Data.IDataAdapter.Update
        Throw New InvalidOperationException
    End Function

    Public Overridable Function GetFillParameters() As System.Data.IDataParameter() Implements System.Data.IDataAdapter.GetFillParameters
        If fillDataParameters Is Nothing Then
            fillDataParameters = New SqlCeParameter() {}
        End If
        Return fillDataParameters
    End Function

    ''' <summary>
    ''' When the given set is the typed set, the typed overload fills it directly. Otherwise a new
    ''' typed set is filled and merged into the given set, and 0 is returned in that case.
    ''' </summary>
    Public Overridable Function Fill(ByVal dataSet As System.Data.DataSet) As Integer Implements System.Data.IDataAdapter.Fill, IdpAppointmentsNotInvoicedDataAdapter.Fill

        dpAppointmentsNotInvoicedSet = TryCast(dataSet, dpAppointmentsNotInvoicedDataSet)
        If Not dpAppointmentsNotInvoicedSet Is Nothing Then
            Return Fill(dpAppointmentsNotInvoicedSet)
        Else
            dpAppointmentsNotInvoicedSet = New dpAppointmentsNotInvoicedDataSet
            Fill(dpAppointmentsNotInvoicedSet)
            dataSet.Merge(dpAppointmentsNotInvoicedSet)
            Return 0
        End If
    End Function

    ''' <summary>
    ''' Same dispatch as Fill, passing startRow and maxRows through to the typed FillPage.
    ''' </summary>
    Public Overridable Function FillPage(ByVal dataSet As System.Data.DataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IdpAppointmentsNotInvoicedDataAdapter.FillPage
        dpAppointmentsNotInvoicedSet = TryCast(dataSet, dpAppointmentsNotInvoicedDataSet)
        If Not dpAppointmentsNotInvoicedSet Is Nothing Then
            Return FillPage(dpAppointmentsNotInvoicedSet, startRow, maxRows)
        Else
            dpAppointmentsNotInvoicedSet = New dpAppointmentsNotInvoicedDataSet
            FillPage(dpAppointmentsNotInvoicedSet, startRow, maxRows)
            dataSet.Merge(dpAppointmentsNotInvoicedSet)
            Return 0
        End If
    End Function


#End Region

#Region " Public Methods "

    ''' <summary>
    ''' Loads every qualifying row: executePrivate gets startRow 0 so nothing is skipped, and
    ''' maxRows -1, which the counter starting at 0 never equals. The return value is 0 whatever the
    ''' number of rows added.
    ''' </summary>
    Public Overridable Function Fill(ByVal dataSet As dpAppointmentsNotInvoicedDataSet) As Integer Implements IdpAppointmentsNotInvoicedDataAdapter.Fill

        ' Clears the per-row fields and picks up the thread's transaction before the connection is
        ' requested.
        Initialize()

        Try
            connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

            dpAppointmentsNotInvoicedSet = dataSet
            ' A detached row; executePrivate creates a separate new row for each row it adds.
            rowAppointments = dpAppointmentsNotInvoicedSet.Appointments.NewAppointmentsRow


            ' Recomputed here so changes to Order since construction are used.
            orderString = GetOrderString(Order, True)
            reverseOrderString = GetOrderString(Order, False)
            executePrivate(0, -1)
        Finally
            ' Disposes the data store even when the query throws.
            Cleanup()
        End Try
        Return 0
    End Function

    ''' <summary>
    ''' startRow counts qualifying rows to skip and maxRows caps the rows added. Example: startRow
    ''' 20 and maxRows 10 adds the 21st to 30th rows dated before today. maxRows 0 adds nothing, and
    ''' -1 has no cap.
    ''' </summary>
    Public Overridable Function FillPage(ByVal dataSet As dpAppointmentsNotInvoicedDataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IdpAppointmentsNotInvoicedDataAdapter.FillPage

        Initialize()

        Try
            connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

            dpAppointmentsNotInvoicedSet = dataSet
            rowAppointments = dpAppointmentsNotInvoicedSet.Appointments.NewAppointmentsRow


            orderString = GetOrderString(Order, True)
            reverseOrderString = GetOrderString(Order, False)
            executePrivate(startRow, maxRows)
        Finally
            Cleanup()
        End Try
        Return 0
    End Function

    ''' <summary>
    ''' Does not call Initialize, so the count uses the transaction already held, with the current
    ''' Filter.
    ''' </summary>
    Public Overridable Function GetRecordCount() As Integer Implements IdpAppointmentsNotInvoicedDataAdapter.GetRecordCount
        Dim returnValue As Integer
        Try
            returnValue = GetInternalRecordCount()
        Finally
            Cleanup()
        End Try
        Return returnValue
    End Function

    Private Function GetInternalRecordCount() As Integer

        connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

        ' The count uses Filter and the invoiced flag. It ignores the before-today test, so it
        ' can be higher than the number of rows Fill adds.
        Dim sWhereCondition As String = " WHERE " & filterString & "  T1.[AppointmentInvoiced] = 0"

        ' Same joins as the main query: the inner join to Client drops appointments without a
        ' matching client, and the left join keeps those without an item.
        scmdbuf = "SELECT COUNT(*) FROM (([Appointments] T1 LEFT JOIN [Items] T2 ON T2.[ItemGUID] = T1.[AppointmentItemGUID]) INNER JOIN [Client] T3 ON T3.[ClientGUID] = T1.[ClientGUID])" & sWhereCondition & "  "

        cmAppointmentsSelect1 = connDefault.GetNewCommand(scmdbuf, False)
        ' With this flag an empty result is not reported as an error.
        cmAppointmentsSelect1.ErrorMask = cmAppointmentsSelect1.ErrorMask Or ErrorMask.DoNotReportNoRowsFound
        AppointmentsSelect1 = cmAppointmentsSelect1.FetchData()

        ' A null first column yields 0 rather than an exception.
        If AppointmentsSelect1.IsDBNull(0) Then
            m_RecordCount = 0
        Else
            m_RecordCount = AppointmentsSelect1.GetInt32(0)
        End If

        AppointmentsSelect1.Close()

        Return m_RecordCount
    End Function

    ''' <summary>
    ''' Runs the main query and walks its reader twice: first to skip startRow qualifying rows, then
    ''' to add up to maxRows of them. Only rows whose AppointmentDate is before the start of today
    ''' count in either loop.
    ''' </summary>
    Sub executePrivate(ByVal startRow As Integer, ByVal maxRows As Integer)

        ' Only rows whose invoiced flag is 0 are returned; a never-set filterString adds nothing,
        ' because & treats Nothing as an empty string.
        m_WhereString = " WHERE " & filterString & "  T1.[AppointmentInvoiced] = 0"

        ' Column positions 0 to 10 in this list are the ordinals used by every read in both loops
        ' below, so changing the list means changing those ordinals.
        scmdbuf = "SELECT T1.[AppointmentGUID], T1.[ClientGUID], T1.[AppointmentDate], T2.[ItemDescription], T1.[AppointmentGLGUID], T1.[AppointmentInvoiced], T3.[FriendlyClientID], T3.[PreferredName], T1.[AppointmentItemGUID] AS AppointmentItemGUID, T3.[LastName], T3.[FirstName] FROM (([Appointments] T1 LEFT JOIN [Items] T2 ON T2.[ItemGUID] = T1.[AppointmentItemGUID]) INNER JOIN [Client] T3 ON T3.[ClientGUID] = T1.[ClientGUID])" & m_WhereString & " " & orderString & "  "

        cmAppointmentsSelect2 = connDefault.GetNewCommand(scmdbuf, False)
        cmAppointmentsSelect2.ErrorMask = cmAppointmentsSelect2.ErrorMask Or ErrorMask.DoNotReportNoRowsFound
        AppointmentsSelect2 = cmAppointmentsSelect2.FetchData()

        ' Columns are read before any Read call, so after FetchData the reader already sits on the
        ' first result row. Each pass ends by advancing and storing in HasMoreRows whether a row
        ' remains.
        While cmAppointmentsSelect2.HasMoreRows AndAlso startRow > 0

            ' Rows that are skipped are still fully read, so the date test below can decide
            ' whether they count toward startRow.
            m_AppointmentGUID = dsDefault.Db.GetGuidNE(AppointmentsSelect2, 0, m__AppointmentGUIDIsNull)
            m_ClientGUID = dsDefault.Db.GetGuidNE(AppointmentsSelect2, 1, m__ClientGUIDIsNull)
            m_AppointmentDate = dsDefault.Db.GetDateTime(AppointmentsSelect2, 2, m__AppointmentDateIsNull)
            m_ItemDescription = dsDefault.Db.GetStringNE(AppointmentsSelect2, 3, m__ItemDescriptionIsNull)
            m_AppointmentGLGUID = dsDefault.Db.GetGuidNE(AppointmentsSelect2, 4, m__AppointmentGLGUIDIsNull)
            m_AppointmentInvoiced = dsDefault.Db.GetBoolean(AppointmentsSelect2, 5, m__AppointmentInvoicedIsNull)
            m_FriendlyClientID = dsDefault.Db.GetString(AppointmentsSelect2, 6, m__FriendlyClientIDIsNull)
            m_PreferredName = dsDefault.Db.GetString(AppointmentsSelect2, 7, m__PreferredNameIsNull)
            m_AppointmentItemGUID = dsDefault.Db.GetGuid(AppointmentsSelect2, 8, m__AppointmentItemGUIDIsNull)
            m_LastName = dsDefault.Db.GetString(AppointmentsSelect2, 9, m__LastNameIsNull).TrimEnd(New Char() {" "c})
            m_FirstName = dsDefault.Db.GetString(AppointmentsSelect2, 10, m__FirstNameIsNull).TrimEnd(New Char() {" "c})

            ' DateTime.Today is midnight of the current date, so an appointment at 09:00 today is
            ' not earlier than it and is neither counted nor added.
            If m_AppointmentDate < System.DateTime.Today Then

                '''''''''''''
                '  GET CLIENT CODE
                '''''''''''''
                ' The built statement will retrieve the column values from the client object
                '''''''''''''
                scmdbuf = "SELECT [PreferredName], [FriendlyClientID], [LastName], [FirstName] FROM [Client] WHERE [ClientGUID] = ?  "

                cmClientSelect1 = connDefault.GetNewCommand(scmdbuf, False)

                ' set the parameters for the select
                If cmClientSelect1.IDbCommand.Parameters.Count = 0 Then
                    cmClientSelect1.IDbCommand.Parameters.Add(New SqlCeParameter("ClientGUID", SqlDbType.UniqueIdentifier))
                End If
                cmClientSelect1.SetParameterGuid(0, m_ClientGUID)
                cmClientSelect1.ErrorMask = cmClientSelect1.ErrorMask Or ErrorMask.DoNotReportNoRowsFound

                ' execute the select
                ClientSelect1 = cmClientSelect1.FetchData()

                ' retrieve data

                If cmClientSelect1.HasMoreRows Then 'data is returned in datareader
                    m_PreferredName = dsDefault.Db.GetString(ClientSelect1, 0, m__PreferredNameIsNull)
                    m_FriendlyClientID = dsDefault.Db.GetString(ClientSelect1, 1, m__FriendlyClientIDIsNull)
                    m_LastName = dsDefault.Db.GetString(ClientSelect1, 2, m__LastNameIsNull).TrimEnd(New Char() {" "c})
                    m_FirstName = dsDefault.Db.GetString(ClientSelect1, 3, m__FirstNameIsNull).TrimEnd(New Char() {" "c})
                End If

                ClientSelect1.Close()


                ' Names are composed only when both parts are non-null; otherwise both stay empty.
                m_ClientLastFirstName = ""
                m_ClientFirstLastName = ""
                If Not m__LastNameIsNull AndAlso Not m__FirstNameIsNull Then
                    m_ClientLastFirstName = m_LastName & ", " & m_FirstName
                End If

                If Not m__FirstNameIsNull AndAlso Not m__LastNameIsNull Then
                    m_ClientFirstLastName = m_FirstName & " " & m_LastName
                End If

                ' Item lookup runs only when the row has an item GUID; the left join leaves it
                ' null when there is none.
                If Not m__AppointmentItemGUIDIsNull Then


                    '''''''''''''
                    '  GET ITEMS CODE
                    '''''''''''''
                    ' The built statement will retrieve the column values from the items object
                    '''''''''''''
                    scmdbuf = "SELECT [ItemDescription] FROM [Items] WHERE [ItemGUID] = ?  "

                    cmItemsSelect1 = connDefault.GetNewCommand(scmdbuf, False)

                    ' set the parameters for the select
                    If cmItemsSelect1.IDbCommand.Parameters.Count = 0 Then
                        cmItemsSelect1.IDbCommand.Parameters.Add(New SqlCeParameter("AppointmentItemGUID", SqlDbType.UniqueIdentifier))
                    End If

                    ' The null flag is passed with the value, although this branch is reached only
                    ' when it is False.
                    cmItemsSelect1.SetParameter(0, m_AppointmentItemGUID, m__AppointmentItemGUIDIsNull)

                    cmItemsSelect1.ErrorMask = cmItemsSelect1.ErrorMask Or ErrorMask.DoNotReportNoRowsFound

                    ' execute the select
                    ItemsSelect1 = cmItemsSelect1.FetchData()

                    ' retrieve data

                    If cmItemsSelect1.HasMoreRows Then 'data is returned in datareader
                        m_ItemDescription = dsDefault.Db.GetStringNE(ItemsSelect1, 0, m__ItemDescriptionIsNull)
                    End If

                    ItemsSelect1.Close()

                End If

                ' Only rows dated before today use up startRow. Example: startRow 2 with dates
                ' today, yesterday, last week, two days ago: the first row is passed over, the
                ' next two bring startRow to 0, and the second loop starts at the fourth row.
                startRow -= 1
            End If

            ' Moving to the next row here is also what leaves the reader on the first unskipped
            ' row when the loop ends.
            cmAppointmentsSelect2.HasMoreRows = AppointmentsSelect2.Read

        End While
        ' Counts rows added, not rows read, so rows on or after today do not use up maxRows.
        Dim i As Integer = 0

        ' With maxRows -1 the counter never matches, so this runs until the reader is exhausted.
        While cmAppointmentsSelect2.HasMoreRows AndAlso i <> maxRows

            m_AppointmentGUID = dsDefault.Db.GetGuidNE(AppointmentsSelect2, 0, m__AppointmentGUIDIsNull)
            m_ClientGUID = dsDefault.Db.GetGuidNE(AppointmentsSelect2, 1, m__ClientGUIDIsNull)
            m_AppointmentDate = dsDefault.Db.GetDateTime(AppointmentsSelect2, 2, m__AppointmentDateIsNull)
            m_ItemDescription = dsDefault.Db.GetStringNE(AppointmentsSelect2, 3, m__ItemDescriptionIsNull)
            m_AppointmentGLGUID = dsDefault.Db.GetGuidNE(AppointmentsSelect2, 4, m__AppointmentGLGUIDIsNull)
            m_AppointmentInvoiced = dsDefault.Db.GetBoolean(AppointmentsSelect2, 5, m__AppointmentInvoicedIsNull)
            m_FriendlyClientID = dsDefault.Db.GetString(AppointmentsSelect2, 6, m__FriendlyClientIDIsNull)
            m_PreferredName = dsDefault.Db.GetString(AppointmentsSelect2, 7, m__PreferredNameIsNull)
            m_AppointmentItemGUID = dsDefault.Db.GetGuid(AppointmentsSelect2, 8, m__AppointmentItemGUIDIsNull)
            m_LastName = dsDefault.Db.GetString(AppointmentsSelect2, 9, m__LastNameIsNull).TrimEnd(New Char() {" "c})
            m_FirstName = dsDefault.Db.GetString(AppointmentsSelect2, 10, m__FirstNameIsNull).TrimEnd(New Char() {" "c})

            m_ItemDescription = dsDefault.Db.GetStringNE(AppointmentsSelect2, 3, m__ItemDescriptionIsNull)
            m_FriendlyClientID = dsDefault.Db.GetString(AppointmentsSelect2, 6, m__FriendlyClientIDIsNull)
            m_PreferredName = dsDefault.Db.GetString(AppointmentsSelect2, 7, m__PreferredNameIsNull)
            m_LastName = dsDefault.Db.GetString(AppointmentsSelect2, 9, m__LastNameIsNull).TrimEnd(New Char() {" "c})
            m_FirstName = dsDefault.Db.GetString(AppointmentsSelect2, 10, m__FirstNameIsNull).TrimEnd(New Char() {" "c})

            If m_AppointmentDate < System.DateTime.Today Then

                ' Client names are composed only when both parts are non-null, and are empty
                ' otherwise. Trailing spaces have already been trimmed, so "Smith   " and "Ann" give
                ' "Smith, Ann" and "Ann Smith".
                m_ClientLastFirstName = ""
                m_ClientFirstLastName = ""
                If Not m__LastNameIsNull AndAlso Not m__FirstNameIsNull Then
                    m_ClientLastFirstName = m_LastName & ", " & m_FirstName
                End If

                If Not m__FirstNameIsNull AndAlso Not m__LastNameIsNull Then
                    m_ClientFirstLastName = m_FirstName & " " & m_LastName
                End If


                ' A new row per result, because AddRowAppointments adds the row object itself to
                ' the table.
                rowAppointments = dpAppointmentsNotInvoicedSet.Appointments.NewAppointmentsRow

                ' Fill the column values into the row.
                rowAppointments("AppointmentGUID") = IIf(m__AppointmentGUIDIsNull, Convert.DBNull, m_AppointmentGUID)
                rowAppointments("ClientGUID") = IIf(m__ClientGUIDIsNull, Convert.DBNull, m_ClientGUID)
                ' The two composed names are never null here; they are empty strings when either
                ' name part is null.
                rowAppointments.ClientFirstLastName = m_ClientFirstLastName
                rowAppointments.ClientLastFirstName = m_ClientLastFirstName
                rowAppointments("AppointmentDate") = IIf(m__AppointmentDateIsNull, Convert.DBNull, m_AppointmentDate)
                rowAppointments("ItemDescription") = IIf(m__ItemDescriptionIsNull, Convert.DBNull, m_ItemDescription)
                rowAppointments("AppointmentGLGUID") = IIf(m__AppointmentGLGUIDIsNull, Convert.DBNull, m_AppointmentGLGUID)
                rowAppointments("AppointmentInvoiced") = IIf(m__AppointmentInvoicedIsNull, Convert.DBNull, m_AppointmentInvoiced)
                rowAppointments("FriendlyClientID") = IIf(m__FriendlyClientIDIsNull, Convert.DBNull, m_FriendlyClientID)
                rowAppointments("PreferredName") = IIf(m__PreferredNameIsNull, Convert.DBNull, m_PreferredName)

                AddRowAppointments()
                ' Incremented only for added rows, matching the skip loop's rule for counting.
                i += 1
            End If

            cmAppointmentsSelect2.HasMoreRows = AppointmentsSelect2.Read

        End While

        ' The reader is closed before the data store is disposed.
        AppointmentsSelect2.Close()

        Cleanup()
    End Sub

    ''' <summary>
    ''' Disposes the data store; Fill, FillPage and GetRecordCount call this in their Finally
    ''' blocks, and executePrivate calls it at its end.
    ''' </summary>
    Protected Sub Cleanup()
        dsDefault.Dispose()
    End Sub

#End Region

#Region " FillXSQL "

    '=========================================================================================================================================
    '   FillXSQL
    '=========================================================================================================================================
    Private Sub AddRowAppointments()

        ' The row joins the table and AcceptChanges then marks it Unchanged, so the loaded rows do
        ' not look like pending inserts.
        dpAppointmentsNotInvoicedSet.Appointments.AddAppointmentsRow(rowAppointments)
        rowAppointments.AcceptChanges()
    End Sub

#End Region

#Region " Select Filter "
    ''' <summary>
    ''' Setting the filter also stores the processed form that both queries use; the new value
    ''' applies to the next fill or count.
    ''' </summary>
    Public Property Filter() As String Implements IdpAppointmentsNotInvoicedDataAdapter.Filter
        Get
            Return filterCondition
        End Get
        Set(ByVal Value As String)
            filterCondition = Value
            filterString = QueryHelper.AddFilterString(filterCondition)
        End Set
    End Property


#End Region

#Region " Default Order "
    ''' <summary>
    ''' Starts with an empty order list, which gives no ORDER BY.
    ''' </summary>
    Private Sub Init_order_Appointments()

        Order = New System.Collections.ArrayList()

    End Sub
#End Region

#Region " Get Attribute Name"
    ''' <summary>
    ''' Maps an Attribute to its SQL column text by position. Example: AppointmentGUID (0) gives
    ''' "T1.[AppointmentGUID]" and PreferredName (7) gives "T3.[PreferredName]". The enum and the
    ''' array must stay in the same order and length.
    ''' </summary>
    Shared Public Function GetAttributeName(ByVal attribute As Attribute) As String
        Return attributeNames(attribute)
    End Function
#End Region

    ''' <summary>
    ''' Resets every column field and its null flag, so values left from an earlier fill do not leak
    ''' into this one.
    ''' </summary>
    Private Sub Initialize()
        ''''''''''''''''''''''''''
        ' Init resources
        ''''''''''''''''''''''''''

        resourceManager = Deklarit.Utils.ResourceManager.Instance
        ' Loads the "Tables" resources from the assembly that holds this class.
        resourceManagerTables = New System.Resources.ResourceManager("Tables", System.Reflection.Assembly.GetExecutingAssembly())

        ''''''''''''''''''''''''''
        ' Init Attributes Variables
        ''''''''''''''''''''''''''

        scmdbuf = ""
        m_WhereString = ""
        m_RecordCount = 0


        m__AppointmentGUIDIsNull = False
        m_AppointmentGUID = Guid.Empty
        m__ClientGUIDIsNull = False
        m_ClientGUID = Guid.Empty
        m__AppointmentDateIsNull = False
        m_AppointmentDate = Nothing
        m__ItemDescriptionIsNull = False
        m_ItemDescription = ""
        m__AppointmentGLGUIDIsNull = False
        m_AppointmentGLGUID = Guid.Empty
        m__AppointmentInvoicedIsNull = False
        m_AppointmentInvoiced = Nothing
        m__FriendlyClientIDIsNull = False
        m_FriendlyClientID = ""
        m__PreferredNameIsNull = False
        m_PreferredName = ""
        m__AppointmentItemGUIDIsNull = False
        m_AppointmentItemGUID = Guid.Empty
        m__LastNameIsNull = False
        m_LastName = ""
        m__FirstNameIsNull = False
        m_FirstName = ""
        m_ClientLastFirstName = ""
        m_ClientFirstLastName = ""

        ' A transaction set explicitly through Transaction takes precedence; only a missing one is
        ' read from the thread's named data slot.
        If Transaction Is Nothing Then
            Transaction = CType(System.Threading.Thread.GetData(System.Threading.Thread.GetNamedDataSlot(DeklaritTransaction.TransactionSlotName)), System.Data.IDbTransaction)
        End If

    End Sub

#Region "OrderAttribute"
    '============================================================
    'Added OrderAttribute
    '============================================================
    Public Class OrderAttribute
        ''' <summary>
        ''' Column chosen for ordering; its SQL text is looked up once, at construction.
        ''' </summary>
        Public OrderAttributeName As Attribute
        Public OrderAttributeAscending As Boolean
        ''' <summary>
        ''' SQL column text taken from attributeNames, used directly in the ORDER BY clause.
        ''' </summary>
        Public OrderAttributeString As String

        Public Sub New(ByVal orderAttributeName As Attribute, ByVal orderAttributeAscending As Boolean)
            Me.OrderAttributeName = orderAttributeName
            Me.OrderAttributeAscending = orderAttributeAscending
            Me.OrderAttributeString = dpAppointmentsNotInvoicedDataAdapter.attributeNames(Me.OrderAttributeName)
        End Sub
        ''' <summary>
        ''' Defaults to ascending.
        ''' </summary>
        Public Sub New(ByVal orderAttributeName As Attribute)
            Me.OrderAttributeName = orderAttributeName
            Me.OrderAttributeAscending = True
            Me.OrderAttributeString = dpAppointmentsNotInvoicedDataAdapter.attributeNames(Me.OrderAttributeName)
        End Sub
    End Class
#End Region

#Region " Enumerations "
    ''' <summary>
    ''' Values run from 0 to 7 and serve as indexes into attributeNames, so each member must keep
    ''' its position there.
    ''' </summary>
    Public Enum Attribute As Integer
        'Column name AppointmentGUID
        'Column name ClientGUID
        'Column name AppointmentDate
        'Column name ItemDescription
        'Column name AppointmentGLGUID
        'Column name AppointmentInvoiced
        'Column name FriendlyClientID
        'Column name PreferredName
        AppointmentGUID
        ClientGUID
        AppointmentDate
        ItemDescription
        AppointmentGLGUID
        AppointmentInvoiced
        FriendlyClientID
        PreferredName
    End Enum

#End Region

End Class
End Namespace
