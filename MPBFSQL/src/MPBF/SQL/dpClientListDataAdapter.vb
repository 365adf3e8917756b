' Reads rows of the Client table into a typed dpClientListDataSet, optionally filtered by entry
' type, practitioner and deceased status, optionally limited to entry types 1 and 3, and
' optionally paged. Every fill path ends in executePrivate. The public Fill and FillPage overloads
' first call Initialize to reset the instance state and open a connection from the DataStore. They
' then store the four filter values both in the cached fillDataParameters array and in the AV
' fields, and rebuild the order strings from Order. executePrivate assembles the SQL text, streams
' the reader into new rows and disposes the DataStore through Cleanup, while GetRecordCount builds
' a matching COUNT(*) query with the same filter rules; filter values, SQL buffers and per-row
' values all live in instance fields, so an instance serves one fill at a time.
Option Strict Off
Option Explicit On

Imports System.Resources

Imports Deklarit.Utils
Imports Deklarit.Data
Imports Deklarit.Data.SqlClient
Imports Deklarit.Data.SqlTypes

Imports vellaLix.MPBF.Schema
Imports MPBF.Fields.Bdp


Namespace MPBF.SQL
    ''' <summary>
    ''' Implements IDataAdapter alongside its own interface; the generic adapter members return
    ''' fixed values, and the typed Fill, FillPage and GetRecordCount members do the actual reading.
    ''' </summary>
    Public Class dpClientListDataAdapter
        Implements System.Data.IDataAdapter, IdpClientListDataAdapter

        ''' <summary>
        ''' Target dataset of the current fill; every Fill and FillPage overload sets it before
        ''' executePrivate adds rows to its Client table.
        ''' </summary>
        Private dpClientListSet As dpClientListDataSet
        '####UC <begin file="adgensql.vb" segment="Instance Variables">
        ' Instance variables
        ' Information about applied settings:
        ' ===================================
        ' Database Access Class Name: dpClientListDataAdapter
        ' Default Database Connection Name: dsDefault

        Private daCurrentTransaction As System.Data.IDbTransaction

        ' Filters
        Private filterCondition As String
        Private filterString As String
        Private filterStringCond As String

        ' Orders
        Private orderString As String
        ''' <summary>
        ''' Same columns as orderString but with every ascending flag inverted, built by
        ''' GetOrderString(Order, False).
        ''' </summary>
        Private reverseOrderString As String
        ''' <summary>
        ''' Backing list for the Order property; the constructor fills it with FirstName then
        ''' LastName, both ascending.
        ''' </summary>
        Private orderArray As ArrayList

        ' Default parameter values
        Private fillDataParameters As System.Data.Common.DbParameter()

        ' Block layout instance variables
        '====U=== <begin file="..\adgenblk\general_class_blocks.adgenvar.ucf" segment="dpClientList">
        Private rowClient As dpClientListDataSet.ClientRow
        ''' <summary>
        ''' Entry-type filter copied from the fill arguments; zero disables the condition in
        ''' executePrivate.
        ''' </summary>
        Private AV8ClientE As Integer ' ClientEntryTypeID
        ''' <summary>
        ''' Practitioner filter; zero disables it, otherwise rows with this practitioner or with no
        ''' practitioner at all match.
        ''' </summary>
        Private AV9ClientP As Integer ' ClientPractitionerID
        ''' <summary>
        ''' Result of the last count query; set to zero when the COUNT column comes back as DBNull.
        ''' </summary>
        Private m_RecordCount As Integer
        ''' <summary>
        ''' Per-row buffers filled by executePrivate from reader columns 3 and 5 before being copied
        ''' into the new DataRow.
        ''' </summary>
        Private m_ClientEntryTypeID As Integer ' d_bs_ClientEntryTypeID
        Private m_ClientPractitionerID As Integer ' d_bs_ClientPractitionerID
        ' scmdbuf Variables 
        Private scmdbuf As String
        ''' <summary>
        ''' Conditions joined by " and " without the WHERE keyword; executePrivate and
        ''' GetInternalRecordCount each rebuild it from empty.
        ''' </summary>
        Private sWhereString As String
        ''' <summary>
        ''' Either empty or " WHERE " followed by sWhereString; it is appended directly after the
        ''' FROM clause of the row query.
        ''' </summary>
        Private m_WhereString As String
        ''' <summary>
        ''' Copy of orderString for the current query; when empty, the paged queries fall back to
        ''' ordering by TM1.[ClientGUID].
        ''' </summary>
        Private sDynOrderString As String
        Private sDynRevOrderString As String
        Private sWhereSep As String

        ' Parameter instance variables
        '===U=== <begin file="..\adgenblk\general_class_blocks.adgenvar.ucf" segment="Parameters">
        Private AV10Includ As Boolean ' IncludeInactiveClients
        ''' <summary>
        ''' When True, rows are restricted to ClientEntryTypeID 1 or 3, combined with AND with any
        ''' entry-type filter.
        ''' </summary>
        Private AV11Client As Boolean ' ClientAndThirdParty
        '====U=== <end file="..\adgenblk\general_class_blocks.adgenvar.ucf" segment="dpClientList">

        ' Table instance variables
        '====U=== <begin file="..\adgenblk\general_class_blocks.adgenvar.ucf" segment="t_Client">
        Private m__ClientGUIDIsNull As Boolean
        Private m__FirstNameIsNull As Boolean
        Private m__LastNameIsNull As Boolean
        Private m__ClientEntryTypeIDIsNull As Boolean
        Private m__PreferredPaymentTypeGUIDIsNull As Boolean
        Private m__ClientPractitionerIDIsNull As Boolean
        Private m__FriendlyClientIDIsNull As Boolean
        Private m__PreferredNameIsNull As Boolean
        Private m__RedFlagIsNull As Boolean
        Private m_RedFlag As Boolean
        Private m__RedFlagNoteIsNull As Boolean
        Private m__DeceasedIsNull As Boolean
        Private m_Deceased As Boolean
        Private m_FirstName As String
        Private m_LastName As String
        Private m_FriendlyClientID As String
        Private m_PreferredName As String
        Private m_RedFlagNote As String
        ''' <summary>
        ''' Display names built in executePrivate from the trimmed last and first names; no reader
        ''' column supplies them.
        ''' </summary>
        Private m_ClientLastFirstName As String
        Private m_ClientFirstLastName As String
        Private m_ClientGUID As System.Guid
        Private m_PreferredPaymentTypeGUID As System.Guid
        '====U=== <end file="..\adgenblk\general_class_blocks.adgenvar.ucf" segment="t_Client">
        '####U#### <begin file="adgensql.vb" segment="Instance Variables">

        Private dsDefault As DataStore '####U####
        '####UC <end file="adgensql.vb" segment="Instance Variables">

        '====UC=== <begin file="..\adgenblk\general_resource_object_instances_class_block.adgenvar.ucf" segment="resourceManager">
        Private resourceManager As System.Resources.ResourceManager
        Private resourceManagerTables As System.Resources.ResourceManager
        '====UC=== <end file="..\adgenblk\general_resource_object_instances_class_block.adgenvar.ucf" segment="resourceManager">

        Private connDefault As ReadWriteConnection

        ' Command instance variables
        '====U=== <begin file="..\adgenblk\general_class_blocks.adgenvar.ucf" segment="Command">
        Private cmClientSelect1 As ReadWriteCommand
        ''' <summary>
        ''' Reader for the COUNT query; GetInternalRecordCount closes it before returning.
        ''' </summary>
        Private ClientSelect1 As IDataReader
        ''' <summary>
        ''' Command and reader for the row query in executePrivate; the command's HasMoreRows flag
        ''' drives the read loop.
        ''' </summary>
        Private cmClientSelect2 As ReadWriteCommand
        Private ClientSelect2 As IDataReader
        '====U=== <end file="..\adgenblk\general_class_blocks.adgenvar.ucf" segment="Command">

        '====U=== <begin file="..\adgenblk\general_main_constructor_block.adgencon.ucf" segment="Top and New">
        Public Sub New()
            MyBase.New()

            ' Single DataStore for the instance, using a SQL Server 2005 handler over
            ' System.Data.SqlClient, Configuration.ConnectionString and the thread data slot named
            ' by DeklaritTransaction.TransactionSlotName; every connection in the fill and count
            ' paths is obtained from it.
            dsDefault = New DataStore(New Deklarit.Data.SqlServer2005Handler, _
                                      "System.Data.SqlClient", Configuration.ConnectionString, DeklaritTransaction.TransactionSlotName)

            ' block Orders, dialog Client
            Me.Init_order_Client()

            ' Create the order strings
            orderString = Me.GetOrderString(Order, True)
            ' Computed here so both strings exist before any fill; each Fill and FillPage
            ' recomputes them, so replacing Order after construction takes effect on the next
            ' fill.
            reverseOrderString = Me.GetOrderString(Order, False)

        End Sub

        ''' <summary>
        ''' The value is passed to DataStore.GetReadWriteConnection by every fill and count; if it
        ''' is still Nothing when Initialize runs, Initialize fills it from the thread data slot.
        ''' </summary>
        Public Property Transaction() As System.Data.IDbTransaction Implements IdpClientListDataAdapter.Transaction
            Get
                Transaction = daCurrentTransaction
            End Get
            Set(ByVal Value As System.Data.IDbTransaction)
                daCurrentTransaction = Value
            End Set
        End Property

        '####U#### <begin file="..\adgenblk\general_main_constructor_block.adgencon.ucf" segment="Top and New">
        '####U#### <end file="..\adgenblk\general_main_constructor_block.adgencon.ucf" segment="Top">
        ' Property for the OrderBy attribute
        Public Property Order() As ArrayList
            Get
                Order = orderArray
            End Get
            Set(ByVal Value As ArrayList)
                orderArray = Value
            End Set
        End Property

        ' Function to create an OrderBy string
        Public Shared Function GetOrderString(ByVal ListOrder As ArrayList, ByVal AscendingOrder As Boolean) As String
            Dim oa As OrderAttribute
            Dim sql As String = ""
            Dim sc As String = ""

            ' sc is the separator written before each column: " ORDER BY " for the first, ", "
            ' afterwards. An empty list yields an empty string, and a Nothing list throws when
            ' Count is read.
            If ListOrder.Count > 0 Then sc = " ORDER BY "

            For Each oa In ListOrder
                ' DESC is added when the attribute's flag differs from AscendingOrder, so passing
                ' False inverts every direction. With the default order, True gives " ORDER BY
                ' TM1.[FirstName],  TM1.[LastName]" and False gives " ORDER BY  TM1.[FirstName]
                ' DESC,  TM1.[LastName] DESC".
                If oa.OrderAttributeAscending = AscendingOrder Then
                    sql = sql & sc & " " & oa.OrderAttributeString
                Else
                    sql = sql & sc & " " & oa.OrderAttributeString & " DESC"
                End If
                sc = ", "
            Next

            GetOrderString = sql
        End Function

        ' The IDataAdapter interface is implemented as part
        ' of the general code.

        Public Property MissingMappingAction() As System.Data.MissingMappingAction Implements  _
                System.Data.IDataAdapter.MissingMappingAction
            Get
                ' The setter discards assignments, so the getter always reports Passthrough.
                MissingMappingAction = System.Data.MissingMappingAction.Passthrough
            End Get
            Set(ByVal Value As System.Data.MissingMappingAction)
            End Set
        End Property

        Public Property MissingSchemaAction() As System.Data.MissingSchemaAction Implements  _
                System.Data.IDataAdapter.MissingSchemaAction
            Get
                ' The setter discards assignments, so the getter always reports Ignore.
                MissingSchemaAction = System.Data.MissingSchemaAction.Ignore
            End Get
            Set(ByVal Value As System.Data.MissingSchemaAction)
            End Set
        End Property

        Public ReadOnly Property TableMappings() As System.Data.ITableMappingCollection Implements  _
                System.Data.IDataAdapter.TableMappings
            Get
                ' A new empty collection is returned on each read, so mappings a caller adds are
                ' not kept.
                Dim tmp0 As New System.Data.Common.DataTableMappingCollection
                TableMappings = tmp0
            End Get
        End Property

        Public Overridable Function FillSchema(ByVal dataSet As System.Data.DataSet, ByVal schemaType As System.Data.SchemaType) As System.Data.DataTable() Implements  _
                System.Data.IDataAdapter.FillSchema
            ' Returns the dataset's existing tables as an array without touching the database or
            ' consulting schemaType; with no tables the upper bound is -1 and the array is empty.
            Dim dataTables(dataSet.Tables.Count - 1) As DataTable
            dataSet.Tables.CopyTo(dataTables, 0)
            FillSchema = dataTables
        End Function

        ' The Update method is not implemented (raises an exception)
        Public Overridable Function Update(ByVal dataSet As DataSet) As Integer Implements  _
                System.Data.IDataAdapter.Update
            Throw New InvalidOperationException
        End Function

        ' Parameter handling
        Public Overridable Function GetFillParameters() As System.Data.IDataParameter() Implements  _
                System.Data.IDataAdapter.GetFillParameters
            ' The four parameters are created once and cached. Their positions 0 to 3 (entry type,
            ' practitioner, include-inactive, client-and-third-party) are the indices that
            ' SetFillParameters, the DataSet-based Fill overloads and the filter checks rely on.
            If fillDataParameters Is Nothing Then
                Dim dbFactory As System.Data.Common.DbProviderFactory
                ' Parameters come from the SqlClient provider factory; they receive names and
                ' DbTypes here but are not attached to any command.
                dbFactory = System.Data.Common.DbProviderFactories.GetFactory("System.Data.SqlClient")
                Dim parameterClientEntryTypeID As System.Data.Common.DbParameter = dbFactory.CreateParameter()
                parameterClientEntryTypeID.ParameterName = "ClientEntryTypeID"
                parameterClientEntryTypeID.DbType = DbType.Int32

                Dim parameterClientPractitionerID As System.Data.Common.DbParameter = dbFactory.CreateParameter()
                parameterClientPractitionerID.ParameterName = "ClientPractitionerID"
                parameterClientPractitionerID.DbType = DbType.Int32

                Dim parameterIncludeInactiveClients As System.Data.Common.DbParameter = dbFactory.CreateParameter()
                parameterIncludeInactiveClients.ParameterName = "IncludeInactiveClients"
                parameterIncludeInactiveClients.DbType = DbType.Boolean

                Dim parameterClientAndThirdParty As System.Data.Common.DbParameter = dbFactory.CreateParameter()
                parameterClientAndThirdParty.ParameterName = "ClientAndThirdParty"
                parameterClientAndThirdParty.DbType = DbType.Boolean

                Me.fillDataParameters = New System.Data.Common.DbParameter() {parameterClientEntryTypeID, parameterClientPractitionerID, parameterIncludeInactiveClients, parameterClientAndThirdParty}
            End If
            GetFillParameters = fillDataParameters
        End Function

        Private Sub SetFillParameters(ByVal clientEntryTypeID As Integer, ByVal clientPractitionerID As Integer,  _
                                      ByVal includeInactiveClients As Boolean, ByVal clientAndThirdParty As Boolean)

            ' Ensures the array exists before the indexed writes below.
            If Me.fillDataParameters Is Nothing Then
                Me.GetFillParameters()
            End If
            ' Integers and Booleans are boxed into Value, so after this call the "Value IsNot
            ' Nothing" checks in both query builders hold, and only the zero tests decide whether
            ' a filter applies.
            fillDataParameters(0).Value = clientEntryTypeID
            fillDataParameters(1).Value = clientPractitionerID
            fillDataParameters(2).Value = includeInactiveClients
            fillDataParameters(3).Value = clientAndThirdParty
        End Sub


        Public Overridable Overloads Function Fill( _
        ByVal dataSet As dpClientListDataSet, _
        ByVal clientEntryTypeID As Integer, _
        ByVal clientPractitionerID As Integer, _
        ByVal includeInactiveClients As Boolean, _
        ByVal clientAndThirdParty As Boolean) As Integer Implements IdpClientListDataAdapter.Fill

            ' Initialize resets every state field and may pick up a transaction from the thread
            ' slot, so it has to run before the connection is requested with daCurrentTransaction.
            Initialize()

            ' Set the default database and create a connection
            Try
                connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)


                dpClientListSet = dataSet
                ' The values go both to fillDataParameters, which the DataSet-based overloads read
                ' back later, and to the AV fields, which executePrivate reads when building the
                ' WHERE clause.
                SetFillParameters(clientEntryTypeID,  clientPractitionerID,  includeInactiveClients,  clientAndThirdParty)
                AV8ClientE = clientEntryTypeID
                AV9ClientP = clientPractitionerID
                AV10Includ = includeInactiveClients
                AV11Client = clientAndThirdParty

                ' Create the order strings
                orderString = Me.GetOrderString(Order, True)
                reverseOrderString = Me.GetOrderString(Order, False)

                ' startRow 0 with maxRows -1 selects the unpaged query, and the read-loop counter
                ' never equals -1, so every matching row is loaded.
                executePrivate(0, -1)
            Finally
                ' Cleanup disposes the DataStore even when the query throws.
                Cleanup()
            End Try
        End Function

        Public Overridable Overloads Function FillPage( _
        ByVal dataSet As dpClientListDataSet, _
        ByVal clientEntryTypeID As Integer, _
        ByVal clientPractitionerID As Integer, _
        ByVal includeInactiveClients As Boolean, _
        ByVal clientAndThirdParty As Boolean, _
        ByVal startRow As Integer, _
        ByVal maxRows As Integer) As Integer Implements IdpClientListDataAdapter.FillPage

            Initialize()

            ' Set the default database and create a connection
            Try
                connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)


                dpClientListSet = dataSet
                SetFillParameters(clientEntryTypeID,  clientPractitionerID,  includeInactiveClients,  clientAndThirdParty)
                AV8ClientE = clientEntryTypeID
                AV9ClientP = clientPractitionerID
                AV10Includ = includeInactiveClients
                AV11Client = clientAndThirdParty

                ' Create the order strings
                orderString = Me.GetOrderString(Order, True)
                reverseOrderString = Me.GetOrderString(Order, False)

                ' For example, startRow 20 with maxRows 10 keeps ROW_NUMBER values 21 to 30, while
                ' startRow 0 uses SELECT TOP maxRows instead.
                executePrivate(startRow, maxRows)
            Finally
                Cleanup()
            End Try
        End Function

        '====UC=== <begin file="..\adgenblk\general_record_count_function_block.adgencon.ucf" segment="Section02">
        Public Overridable Function GetRecordCount(ByVal clientEntryTypeID As Integer,  ByVal clientPractitionerID As Integer,  _
                                                   ByVal includeInactiveClients As Boolean,  ByVal clientAndThirdParty As Boolean) As Integer Implements IdpClientListDataAdapter.GetRecordCount
            Dim returnCount As Integer

            ' Unlike Fill, this path does not call Initialize, so the Transaction value is used as
            ' it currently stands.
            Try
                ' Set parameters
                Me.SetFillParameters(clientEntryTypeID, clientPractitionerID, includeInactiveClients, clientAndThirdParty)
                ' The arguments are passed through explicitly; the count query reads
                ' fillDataParameters only for its Nothing checks.
                returnCount = Me.GetInternalRecordCount(clientEntryTypeID, clientPractitionerID, includeInactiveClients, clientAndThirdParty)
            Finally
                Me.Cleanup()
            End Try

            Return returnCount
        End Function
        '====UC=== <end file="..\adgenblk\general_record_count_function_block.adgencon.ucf" segment="Section02">

        '====UC=== <begin file="..\adgenblk\general_record_count_function_block.adgencon.ucf" segment="Section03">
        Private Function GetInternalRecordCount( _
        ByVal clientEntryTypeID As Integer, _
        ByVal clientPractitionerID As Integer, _
        ByVal includeInactiveClients As Boolean, _
        ByVal clientAndThirdParty As Boolean _
        ) As Integer
            ' Set the default database and create a connection
            connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

            ' Applies the same filters as executePrivate but without the TM1 alias; the two
            ' builders have to be changed together or the count and the filled rows will disagree.
            scmdbuf = "SELECT COUNT(*) FROM [Client]"
            sWhereString = ""

            ' Zero means no entry-type filter. The TrimEnd comparison tests whether sWhereString
            ' already has non-space content: if so, " and " joins the new condition, otherwise the
            ' condition starts the clause. Example: practitioner 7 with IncludeInactiveClients
            ' False gives the practitioner condition first, then " and ([Deceased] = 0)".
            If fillDataParameters(0).Value IsNot Nothing AndAlso clientEntryTypeID <> 0 Then
                If ("" & " ").TrimEnd(Chr(32)) <> (sWhereString & " ").TrimEnd(Chr(32)) Then
                    sWhereString = sWhereString & " and (" & "[ClientEntryTypeID] = " & Deklarit.Utils.StringUtil.Str(clientEntryTypeID, 5, 0) & ")"
                Else
                    sWhereString = sWhereString & " (" & "[ClientEntryTypeID] = " & Deklarit.Utils.StringUtil.Str(clientEntryTypeID, 5, 0) & ")"
                End If
            End If

            ' The practitioner condition also accepts rows whose ClientPractitionerID is NULL, so
            ' clients with no practitioner appear for every practitioner value.
            If fillDataParameters(1).Value IsNot Nothing AndAlso clientPractitionerID <> 0 Then
                If ("" & " ").TrimEnd(Chr(32)) <> (sWhereString & " ").TrimEnd(Chr(32)) Then
                    sWhereString = sWhereString & " and (" & "[ClientPractitionerID] = " & Deklarit.Utils.StringUtil.Str(clientPractitionerID, 9, 0) & " or [ClientPractitionerID] IS NULL)"
                Else
                    sWhereString = sWhereString & " (" & "[ClientPractitionerID] = " & Deklarit.Utils.StringUtil.Str(clientPractitionerID, 9, 0) & " or [ClientPractitionerID] IS NULL)"
                End If
            End If

            If Not includeInactiveClients Then
                If ("" & " ").TrimEnd(Chr(32)) <> (sWhereString & " ").TrimEnd(Chr(32)) Then
                    sWhereString = sWhereString & " and ([Deceased] = 0)"
                Else
                    sWhereString = sWhereString & " ([Deceased] = 0)"
                End If
            End If

            ' This restriction is combined with AND with any entry-type filter above, so entry
            ' type 2 together with ClientAndThirdParty True matches no rows.
            If clientAndThirdParty Then
                If ("" & " ").TrimEnd(Chr(32)) <> (sWhereString & " ").TrimEnd(Chr(32)) Then
                    sWhereString = sWhereString & " and (( [ClientEntryTypeID] = 1 or [ClientEntryTypeID] = 3))"
                Else
                    sWhereString = sWhereString & " (( [ClientEntryTypeID] = 1 or [ClientEntryTypeID] = 3))"
                End If
            End If

            ' WHERE is added only when at least one condition was appended; with every filter off,
            ' the whole table is counted.
            If ("" & " ").TrimEnd(Chr(32)) <> (sWhereString & " ").TrimEnd(Chr(32)) Then
                scmdbuf = scmdbuf & " WHERE " & sWhereString
            End If


            cmClientSelect1 = Me.connDefault.GetCommand(scmdbuf, False)
            ' SQLError is ORed into the mask, so any bits already set on the command are kept.
            cmClientSelect1.ErrorMask = cmClientSelect1.ErrorMask Or ErrorMask.SQLError
            ClientSelect1 = cmClientSelect1.FetchData()

            ' A DBNull first column is reported as a count of zero.
            If ClientSelect1.IsDBNull(0) Then
                m_RecordCount = 0
            Else
                m_RecordCount = ClientSelect1.GetInt32(0)
            End If

            ' Only the reader is closed here; the DataStore is disposed by the Finally block in
            ' GetRecordCount.
            Me.ClientSelect1.Close()
            Return m_RecordCount
        End Function


        '====UC=== <end file="..\adgenblk\general_record_count_function_block.adgencon.ucf" segment="Section03">

        Public Overridable Overloads Function Fill(ByVal dataSet As DataSet) As Integer Implements  _
                System.Data.IDataAdapter.Fill, IdpClientListDataAdapter.Fill
            ' Accepts any DataSet: a dpClientListDataSet is filled directly, and anything else
            ' receives its rows through a temporary typed set that is merged in afterwards. Both
            ' paths replay the filter values stored by an earlier parameterised fill.
            Me.dpClientListSet = TryCast(dataSet, dpClientListDataSet)
            If Not Me.dpClientListSet Is Nothing Then
                ' Resolves to the typed overload because the field is declared as
                ' dpClientListDataSet.
                Fill = Fill(dpClientListSet)
            Else
                Me.dpClientListSet = New dpClientListDataSet
                Fill(dpClientListSet)
                ' Merge copies the typed Client table and its rows into the caller's dataset,
                ' adding the table if the caller's set lacks it.
                dataSet.Merge(Me.dpClientListSet)
                Fill = 0
            End If
        End Function

        Public Overridable Overloads Function FillPage( _
        ByVal dataSet As DataSet, _
        ByVal startRow As Integer,  _
        ByVal maxRows As Integer) As Integer Implements IdpClientListDataAdapter.FillPage

            ' Same dispatch as Fill(DataSet), with the paging bounds passed through.
            Me.dpClientListSet = TryCast(dataSet, dpClientListDataSet)
            If Not Me.dpClientListSet Is Nothing Then
                FillPage = FillPage(dpClientListSet,  startRow,  maxRows)
            Else
                Me.dpClientListSet = New dpClientListDataSet
                FillPage(dpClientListSet, startRow, maxRows)
                dataSet.Merge(Me.dpClientListSet)
                FillPage = 0
            End If
        End Function

        Public Overridable Overloads Function Fill(ByVal dataSet As dpClientListDataSet) As Integer Implements IdpClientListDataAdapter.Fill
            ' Precondition: fillDataParameters has to exist and hold values. Each value is
            ' round-tripped through ToString and Parse, so the four entries must convert to Int32
            ' and Boolean text. Calling this before the array exists throws ArgumentException.
            If Not (fillDataParameters) Is Nothing Then
                Fill(dataSet, _
                    Int32.Parse((fillDataParameters(0).Value).ToString()),  _
                    Int32.Parse((fillDataParameters(1).Value).ToString()),  _
                    Boolean.Parse((fillDataParameters(2).Value).ToString()),  _
                    Boolean.Parse((fillDataParameters(3).Value).ToString()) _
                )
            Else
                Throw New System.ArgumentException
            End If
            Fill = 0
        End Function

        Public Overridable Overloads Function FillPage(ByVal dataSet As dpClientListDataSet, _
                                                       ByVal startRow As Integer,  _
                                                       ByVal maxRows As Integer) As Integer Implements IdpClientListDataAdapter.FillPage
            ' Replays the stored parameters in the same way as Fill, adding the paging bounds.
            If Not (fillDataParameters) Is Nothing Then
                FillPage(dataSet,  _
                    Int32.Parse((fillDataParameters(0).Value).ToString()),  _
                    Int32.Parse((fillDataParameters(1).Value).ToString()),  _
                    Boolean.Parse((fillDataParameters(2).Value).ToString()),  _
                    Boolean.Parse((fillDataParameters(3).Value).ToString()),  _
                    startRow, maxRows _
                )
            Else
                Throw New System.ArgumentException
            End If
            FillPage = 0
        End Function


        Public Sub executePrivate(ByVal startRow As Integer, ByVal maxRows As Integer)

            ' Both WHERE buffers start empty on each call, so conditions from a previous query
            ' never carry over.
            m_WhereString = ""
            sWhereString = ""

            ' Reads the AV fields set by the calling overload rather than method arguments;
            ' conditions use the TM1 alias because every SELECT below names the table TM1.
            If fillDataParameters(0).Value IsNot Nothing AndAlso AV8ClientE <> 0 Then
                If ("" & " ").TrimEnd(Chr(32)) <> (sWhereString & " ").TrimEnd(Chr(32)) Then
                    sWhereString = sWhereString & " and (TM1." & "[ClientEntryTypeID] = " & Deklarit.Utils.StringUtil.Str(AV8ClientE, 5, 0) & ")"
                Else
                    sWhereString = sWhereString & " (TM1." & "[ClientEntryTypeID] = " & Deklarit.Utils.StringUtil.Str(AV8ClientE, 5, 0) & ")"
                End If
            End If

            If fillDataParameters(1).Value IsNot Nothing AndAlso AV9ClientP <> 0 Then
                If ("" & " ").TrimEnd(Chr(32)) <> (sWhereString & " ").TrimEnd(Chr(32)) Then
                    sWhereString = sWhereString & " and (TM1." & "[ClientPractitionerID] = " & Deklarit.Utils.StringUtil.Str(AV9ClientP, 9, 0) & " or TM1.[ClientPractitionerID] IS NULL)"
                Else
                    sWhereString = sWhereString & " (TM1." & "[ClientPractitionerID] = " & Deklarit.Utils.StringUtil.Str(AV9ClientP, 9, 0) & " or TM1.[ClientPractitionerID] IS NULL)"
                End If
            End If

            ' IncludeInactiveClients False adds the Deceased = 0 condition; True leaves deceased
            ' clients in the result.
            If Not AV10Includ Then
                If ("" & " ").TrimEnd(Chr(32)) <> (sWhereString & " ").TrimEnd(Chr(32)) Then
                    sWhereString = sWhereString & " and (TM1." & "[Deceased] = 0)"
                Else
                    sWhereString = sWhereString & " (TM1." & "[Deceased] = 0)"
                End If
            End If

            If AV11Client Then
                If ("" & " ").TrimEnd(Chr(32)) <> (sWhereString & " ").TrimEnd(Chr(32)) Then
                    sWhereString = sWhereString & " and (( TM1.[ClientEntryTypeID] = 1 or TM1.[ClientEntryTypeID] = 3))"
                Else
                    sWhereString = sWhereString & " (( TM1.[ClientEntryTypeID] = 1 or TM1.[ClientEntryTypeID] = 3))"
                End If
            End If

            If ("" & " ").TrimEnd(Chr(32)) <> (sWhereString & " ").TrimEnd(Chr(32)) Then
                m_WhereString = m_WhereString & " WHERE " & sWhereString
            End If

            sDynOrderString = ""
            sDynRevOrderString = ""

            ' Copies the order strings only when orderString has non-space content; with an empty
            ' Order list, sDynOrderString stays empty.
            If (orderString & " ").TrimEnd(Chr(32)) <> ("" & " ").TrimEnd(Chr(32)) Then
                sDynOrderString = sDynOrderString & orderString
                sDynRevOrderString = sDynRevOrderString & reverseOrderString
            End If
            sWhereSep = ""
            If (m_WhereString & " ").TrimEnd(Chr(32)) <> ("" & " ").TrimEnd(Chr(32)) Then
                sWhereSep = " AND "
            Else
                sWhereSep = " WHERE "
            End If

            ' A negative maxRows means no paging. With paging, SQL Server requires an ORDER BY
            ' inside ROW_NUMBER() OVER, which is why both paged forms fall back to
            ' TM1.[ClientGUID] when no order is set; the unpaged form appends sDynOrderString as
            ' is, possibly empty.
            If maxRows >= 0 Then
                'with paging
                If startRow = 0 Then
                    'without startrow
                    scmdbuf = "SELECT TOP " _
                               & maxRows.ToString _
                              & " " _
                              & " TM1.[ClientGUID], TM1.[FirstName], TM1.[LastName], TM1.[ClientEntryTypeID], TM1.[PreferredPaymentTypeGUID], TM1.[ClientPractitionerID], TM1.[FriendlyClientID], TM1.[PreferredName], " _
                              & "TM1.[RedFlag], TM1.[RedFlagNote], TM1.[Deceased] " _
                              & " FROM [Client] TM1" _
                              & m_WhereString _
                              & IIf(sDynOrderString.Length = 0, " ORDER BY TM1.[ClientGUID] ", sDynOrderString)
                Else
                    'with startrow
                    scmdbuf = " SELECT * FROM ( SELECT  TM1.[ClientGUID], TM1.[FirstName], TM1.[LastName], TM1.[ClientEntryTypeID], TM1.[PreferredPaymentTypeGUID], TM1.[ClientPractitionerID], TM1.[FriendlyClientID], TM1.[PreferredName], " _
                               & "TM1.[RedFlag], TM1.[RedFlagNote], TM1.[Deceased], " _
                               & "ROW_NUMBER() OVER  ( " & IIf(sDynOrderString.Length = 0, " ORDER BY TM1.[ClientGUID] ", sDynOrderString) & " ) AS DK_PAGENUM   FROM [Client] TM1 " _
                               & m_WhereString _
                               & " ) AS DK_PAGE WHERE DK_PAGENUM BETWEEN " & (startRow + 1).ToString _
                               & " AND " & (startRow + maxRows).ToString
                End If
            Else
                'no paging
                scmdbuf = "SELECT TM1.[ClientGUID], TM1.[FirstName], TM1.[LastName], TM1.[ClientEntryTypeID], TM1.[PreferredPaymentTypeGUID], TM1.[ClientPractitionerID], TM1.[FriendlyClientID], TM1.[PreferredName], " _
                              & "TM1.[RedFlag], TM1.[RedFlagNote], TM1.[Deceased]" _
                              & " FROM [Client] TM1" _
                              & m_WhereString _
                              & sDynOrderString
            End If

            ' The column order of every SELECT above has to match the reader indexes 0 to 10 used
            ' in the loop below.
            cmClientSelect2 = connDefault.GetCommand(scmdbuf, False)
            cmClientSelect2.ErrorMask = cmClientSelect2.ErrorMask Or ErrorMask.SQLError
            ClientSelect2 = cmClientSelect2.FetchData()
            Dim i As Integer = 0
            ' Each pass reads the current row, then advances by storing the result of Read() in
            ' HasMoreRows. i counts rows added: maxRows 10 stops after ten rows, -1 is never
            ' reached so the loop runs until the reader is exhausted, and 0 adds nothing.
            Do While cmClientSelect2.HasMoreRows AndAlso i <> maxRows
                Me.m_ClientGUID = Me.dsDefault.Db.GetGuidNE( _
                    Me.ClientSelect2, _
                    0, _
                     Me.m__ClientGUIDIsNull _
                )
                ' Trailing spaces are trimmed from first and last names before the display names
                ' are composed.
                Me.m_FirstName = Me.dsDefault.Db.GetString( _
                    Me.ClientSelect2, _
                    1, _
                     Me.m__FirstNameIsNull _
                ).TrimEnd(Chr(32))
                Me.m_LastName = Me.dsDefault.Db.GetString( _
                    Me.ClientSelect2, _
                    2, _
                     Me.m__LastNameIsNull _
                ).TrimEnd(Chr(32))
                Me.m_ClientEntryTypeID = Me.dsDefault.Db.GetInt32( _
                    Me.ClientSelect2, _
                    3, _
                     Me.m__ClientEntryTypeIDIsNull _
                )
                Me.m_PreferredPaymentTypeGUID = Me.dsDefault.Db.GetGuid( _
                    Me.ClientSelect2, _
                    4, _
                     Me.m__PreferredPaymentTypeGUIDIsNull _
                )
                Me.m_ClientPractitionerID = Me.dsDefault.Db.GetInt32( _
                    Me.ClientSelect2, _
                    5, _
                     Me.m__ClientPractitionerIDIsNull _
                )
                Me.m_FriendlyClientID = Me.dsDefault.Db.GetString( _
                    Me.ClientSelect2, _
                    6, _
                     Me.m__FriendlyClientIDIsNull _
                )
                Me.m_PreferredName = Me.dsDefault.Db.GetString( _
                    Me.ClientSelect2, _
                    7, _
                     Me.m__PreferredNameIsNull _
                )
                Me.m_RedFlag = Me.dsDefault.Db.GetBoolean( _
                    Me.ClientSelect2, _
                    8, _
                     Me.m__RedFlagIsNull _
                )
                Me.m_RedFlagNote = Me.dsDefault.Db.GetString( _
                    Me.ClientSelect2, _
                    9, _
                     Me.m__RedFlagNoteIsNull _
                )
                Me.m_Deceased = Me.dsDefault.Db.GetBoolean( _
                    Me.ClientSelect2, _
                    10, _
                     Me.m__DeceasedIsNull _
                )

                ' Example: FirstName "Ann" and LastName "Lee" give "Lee, Ann" and "Ann Lee".
                Me.m_ClientLastFirstName = m_LastName + ", " + m_FirstName
                Me.m_ClientFirstLastName = m_FirstName + " " + m_LastName

                ' Each column is written as DBNull when its null flag is set and from the buffered
                ' value otherwise; the two composed names are assigned through the typed
                ' properties.
                Me.rowClient = dpClientListSet.Client.NewClientRow()
                rowClient.Item("ClientGUID") = IIf(Me.m__ClientGUIDIsNull, DBNull.Value, Me.m_ClientGUID)
                rowClient.ClientFirstLastName = Me.m_ClientFirstLastName
                rowClient.ClientLastFirstName = Me.m_ClientLastFirstName
                rowClient.Item("FirstName") = IIf(Me.m__FirstNameIsNull, DBNull.Value, Me.m_FirstName)
                rowClient.Item("LastName") = IIf(Me.m__LastNameIsNull, DBNull.Value, Me.m_LastName)
                rowClient.Item("ClientEntryTypeID") = IIf(Me.m__ClientEntryTypeIDIsNull, DBNull.Value, Me.m_ClientEntryTypeID)
                rowClient.Item("PreferredPaymentTypeGUID") = IIf(Me.m__PreferredPaymentTypeGUIDIsNull, DBNull.Value, Me.m_PreferredPaymentTypeGUID)
                rowClient.Item("ClientPractitionerID") = IIf(Me.m__ClientPractitionerIDIsNull, DBNull.Value, Me.m_ClientPractitionerID)
                rowClient.Item("FriendlyClientID") = IIf(Me.m__FriendlyClientIDIsNull, DBNull.Value, Me.m_FriendlyClientID)
                rowClient.Item("PreferredName") = IIf(Me.m__PreferredNameIsNull, DBNull.Value, Me.m_PreferredName)
                rowClient.Item("RedFlag") = IIf(Me.m__RedFlagIsNull, DBNull.Value, Me.m_RedFlag)
                rowClient.Item("RedFlagNote") = IIf(Me.m__RedFlagNoteIsNull, DBNull.Value, Me.m_RedFlagNote)
                AddRowClient()
                i += 1
                cmClientSelect2.HasMoreRows = Me.ClientSelect2.Read()
            Loop
            ' Closes the reader and disposes the DataStore; the parameterised Fill and FillPage
            ' overloads call Cleanup again in their Finally blocks.
            Me.ClientSelect2.Close()
            Call Cleanup()
        End Sub

        ' Private methods
        ' Cleanup
        Protected Sub Cleanup()
            ' Disposes the DataStore created in the constructor; it runs at the end of
            ' executePrivate and in the Finally block of each parameterised entry point.
            Me.dsDefault.Dispose()
        End Sub

        Private Sub AddRowClient()
            ' Calling AcceptChanges after the add leaves the row Unchanged, so GetChanges on the
            ' dataset does not report loaded rows as inserts.
            Me.dpClientListSet.Client.AddClientRow(rowClient)
            rowClient.AcceptChanges()
        End Sub

        ' Internal functions
        ' Initialize order
        Private Sub Init_order_Client()
            ' The default order is FirstName then LastName, both ascending; each OrderAttribute
            ' resolves its enum value to a TM1 column name when it is constructed.
            Me.Order = New ArrayList()
            Me.Order.Add(New OrderAttribute(Attribute.FirstName, True))
            Me.Order.Add(New OrderAttribute(Attribute.LastName, True))
        End Sub

        ' Internal array of attribute names
        Private Shared attributeNames As String() = _
            {"TM1.[ClientGUID]", _
             "TM1.[FirstName]", _
             "TM1.[LastName]", _
             "TM1.[ClientEntryTypeID]", _
             "TM1.[PreferredPaymentTypeGUID]", _
             "TM1.[ClientPractitionerID]", _
             "TM1.[FriendlyClientID]", _
             "TM1.[PreferredName]", _
             "TM1.[RedFlag]", _
             "TM1.[RedFlagNote]" _
             }

        ' Function to obtain the attribute names
        Public Shared Function GetAttributeName(ByVal attribute As Attribute) As String
            ' Indexes the array by the enum's ordinal, so attributeNames has to keep the same
            ' order and length as the Attribute enum; both have ten entries, and neither includes
            ' Deceased.
            GetAttributeName = attributeNames(attribute)
        End Function

        ' Initialization function
        Private Sub Initialize()
            ' Runs at the start of every Fill and FillPage, resetting each per-fill field to its
            ' default and recreating both resource managers.
            Me.resourceManager = Deklarit.Utils.ResourceManager.Instance
            Me.resourceManagerTables = New System.Resources.ResourceManager("Tables", _
                                        System.Reflection.Assembly.GetExecutingAssembly())

            ' Initialization of block variables (layout=BLOCK), block=dpClientList
            AV8ClientE = 0
            AV9ClientP = 0
            ' Initialization dialog parameters
            AV10Includ = CType(False, Boolean)
            AV11Client = CType(False, Boolean)
            scmdbuf = ""
            sWhereString = ""
            m_RecordCount = 0
            m_WhereString = ""
            sDynOrderString = ""
            sDynRevOrderString = ""
            sWhereSep = ""

            m__ClientGUIDIsNull = False
            m_ClientGUID = System.Guid.Empty
            m__FirstNameIsNull = False
            m_FirstName = ""
            m__LastNameIsNull = False
            m_LastName = ""
            m__ClientEntryTypeIDIsNull = False
            m_ClientEntryTypeID = 0
            m__PreferredPaymentTypeGUIDIsNull = False
            m_PreferredPaymentTypeGUID = System.Guid.Empty
            m__ClientPractitionerIDIsNull = False
            m_ClientPractitionerID = 0
            m__FriendlyClientIDIsNull = False
            m_FriendlyClientID = ""
            m__PreferredNameIsNull = False
            m_PreferredName = ""
            m__RedFlagIsNull = False
            m_RedFlag = False
            m__RedFlagNoteIsNull = False
            m_RedFlagNote = ""
            m__DeceasedIsNull = False
            m_Deceased = False
            m_ClientLastFirstName = ""
            m_ClientFirstLastName = ""

            ' An explicitly set Transaction takes priority; otherwise the value in the thread's
            ' named data slot is used, which may be Nothing. With Option Strict Off, the Object
            ' returned by GetData is converted to IDbTransaction implicitly.
            If Transaction Is Nothing Then
                Transaction = System.Threading.Thread.GetData( _
                    System.Threading.Thread.GetNamedDataSlot(DeklaritTransaction.TransactionSlotName))
            End If
        End Sub

        ' OrderAttribute class
        Public Class OrderAttribute
            Public OrderAttributeName As Attribute
            Public OrderAttributeAscending As Boolean
            ''' <summary>
            ''' Column text resolved once in the constructor from attributeNames; GetOrderString
            ''' emits this string, not the enum name.
            ''' </summary>
            Public OrderAttributeString As String
            Public Sub New(ByVal orderAttributeName As Attribute, ByVal orderAttributeAscending As Boolean)
                Me.OrderAttributeName = orderAttributeName
                Me.OrderAttributeAscending = orderAttributeAscending
                Me.OrderAttributeString = attributeNames(Me.OrderAttributeName)
            End Sub
            Public Sub New(ByVal orderAttributeName As Attribute)
                ' The one-argument form sorts ascending.
                Me.New(orderAttributeName, True)
            End Sub
        End Class

        ' Attribute enumeration
        Public Enum Attribute
            ''' <summary>
            ''' Ordinals 0 to 9 index attributeNames, so inserting or reordering members changes
            ''' which column each value sorts by.
            ''' </summary>
            ClientGUID
            FirstName
            LastName
            ClientEntryTypeID
            PreferredPaymentTypeGUID
            ClientPractitionerID
            FriendlyClientID
            PreferredName
            RedFlag
            RedFlagNote
        End Enum
    End Class
End Namespace
'####UC <end file="..\adgenblk\general_footer_block.adgencon.ucf" segment="Footer">
