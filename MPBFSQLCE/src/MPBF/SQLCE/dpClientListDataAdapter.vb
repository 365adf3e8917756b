' Reads client rows from the [Client] table of a SQL Server Compact database into the Client table
' of a dpClientListDataSet, acting as a read-only data adapter. Each Fill or FillPage stores four
' filter values in a shared parameter array and in private fields, and rebuilds the ORDER BY text
' from the Order list. executePrivate then builds the SELECT with a WHERE clause from those
' values, skips rows up to startRow and copies the rest into new typed rows. GetRecordCount builds
' the same WHERE rules over SELECT COUNT(*). The overloads without filter arguments reuse the
' values stored by the last call that passed them, so such a call must come first, and Update
' always throws.
Imports vellaLix.MPBF.SQLCE

Namespace MPBF.SQLCE
    ''' <summary>
    ''' State persists between calls on one instance: the filter values, the Order list, the
    ''' parameter array and the data store all live in fields, so an instance holds one filter set
    ''' at a time.
    ''' </summary>
    Public Class dpClientListDataAdapter
        Implements System.Data.IDataAdapter
        Implements IdpClientListDataAdapter

        ''' <summary>
        ''' Target set for the current fill; the row loop adds to its Client table. Every Fill
        ''' overload reassigns it, including the DataSet overloads that wrap a fresh typed set.
        ''' </summary>
        Private dpClientListSet As dpClientListDataSet
        ''' <summary>
        ''' Transaction handed to GetReadWriteConnection; when it is left Nothing, Initialize takes
        ''' one from the thread's named data slot before each Fill or FillPage.
        ''' </summary>
        Private daCurrentTransaction As System.Data.IDbTransaction
        'member for filter factory
        Private filterCondition As String
        Private filterString As String
        Private filterStringCond As String
        'member for order factory
        Private orderString As String
        Private reverseOrderString As String
        ''' <summary>
        ''' List of OrderAttribute items and the only input of GetOrderString. Replacing it through
        ''' Order affects the next Fill or FillPage, because both rebuild orderString.
        ''' </summary>
        Private orderArray As System.Collections.ArrayList
        'member for fill parameters
        Private fillDataParameters As System.Data.SqlServerCe.SqlCeParameter()
        Private rowClient As dpClientListDataSet.ClientRow
        ''' <summary>
        ''' Filter values copied from the Fill arguments. executePrivate reads these fields rather
        ''' than parameters, and Initialize resets them to 0 and False before each fill.
        ''' </summary>
        Private AV8ClientE As Int32
        Private AV9ClientP As Int32
        Private m_RecordCount As Int32
        Private m_ClientEntryTypeID As Int32
        Private m_ClientPractitionerID As Int32
        Private scmdbuf As String
        Private sWhereString As String
        Private AV10Includ As Boolean
        Private AV11Client As Boolean
        ''' <summary>
        ''' Null flags, one per column. Each is handed to its dsDefault.Db getter together with the
        ''' value, and then decides between DBNull and the value when the row is written.
        ''' </summary>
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
        ''' Display names built from LastName and FirstName after their trailing spaces are trimmed.
        ''' </summary>
        Private m_ClientLastFirstName As String
        Private m_ClientFirstLastName As String
        Private m_ClientGUID As System.Guid
        Private m_PreferredPaymentTypeGUID As System.Guid

        ''' <summary>
        ''' Created once per adapter instance. Cleanup disposes it at the end of every Fill,
        ''' FillPage and GetRecordCount, and later calls use this same instance to get a connection.
        ''' </summary>
        Private dsDefault As Deklarit.Data.DataStore = New Deklarit.Data.DataStore(New Deklarit.Data.SqlCeHandler, Configuration.ConnectionString, DeklaritTransaction.TransactionSlotName)
        Private resourceManager As System.Resources.ResourceManager
        Private resourceManagerTables As System.Resources.ResourceManager
        Private connDefault As Deklarit.Data.ReadWriteConnection

        ''' <summary>
        ''' Command and reader for the COUNT(*) query of GetInternalRecordCount; cmClientSelect2 and
        ''' ClientSelect2 serve the row query of executePrivate.
        ''' </summary>
        Private cmClientSelect1 As Deklarit.Data.ReadWriteCommand
        Private ClientSelect1 As System.Data.IDataReader

        Private cmClientSelect2 As Deklarit.Data.ReadWriteCommand
        Private ClientSelect2 As System.Data.IDataReader


        ''' <summary>
        ''' Sets the default sort of FirstName then LastName, both ascending, and precomputes the
        ''' ORDER BY text so that executePrivate has order text even before any Fill has run.
        ''' </summary>
        Public Sub New()
            Init_order_Client()
            'build orderstring
            orderString = GetOrderString(Order, True)
            reverseOrderString = GetOrderString(Order, False)

        End Sub


        ''' <summary>
        ''' Gets or sets the <see cref="System.Data.SqlServerCe.SqlCeTransaction"/> 
        ''' </summary>
        Public Property Transaction() As System.Data.IDbTransaction Implements IdpClientListDataAdapter.Transaction
            Get
                Return daCurrentTransaction
            End Get
            Set(ByVal value As System.Data.IDbTransaction)
                daCurrentTransaction = value
            End Set
        End Property

        ''' <summary>
        ''' Gets or sets the list of <see cref="OrderAttribute"/> used to sort the result
        ''' </summary>
        Public Property Order() As System.Collections.ArrayList
            Get
                Return orderArray
            End Get
            Set(ByVal value As System.Collections.ArrayList)
                orderArray = value
            End Set
        End Property

        ''' <summary>
        ''' Gets the order by clause
        ''' </summary>
        Public Shared Function GetOrderString(ByVal ListOrder As System.Collections.ArrayList, ByVal AscendingOrder As Boolean) As String
            Dim ob As OrderAttribute
            Dim s, mystring As String
            s = ""
            mystring = ""
            ' An empty list gives an empty string, which executePrivate then leaves out of the
            ' query.
            If ListOrder.Count > 0 Then
                mystring = " ORDER BY "
            End If
            ' Each item whose OrderAttributeAscending equals AscendingOrder stays ascending; the
            ' others get DESC, so passing False reverses every item. With the default list and
            ' True the result is ' ORDER BY  [FirstName],  [LastName]'; with False it is ' ORDER
            ' BY  [FirstName] DESC,  [LastName] DESC'.
            For Each ob In ListOrder
                If ob.OrderAttributeAscending = AscendingOrder Then
                    s = s & mystring & " " & ob.OrderAttributeString
                Else
                    s = s & mystring & " " & ob.OrderAttributeString & " DESC"
                End If
                ' After the first item the separator becomes a comma, so ORDER BY appears only
                ' once.
                mystring = ", "
            Next
            Return (s)
        End Function

        ''' <summary>
        ''' The setter ignores its value; the getter always reports Passthrough.
        ''' </summary>
        Public Property MissingMappingAction() As System.Data.MissingMappingAction Implements System.Data.IDataAdapter.MissingMappingAction
            Get
                Return System.Data.MissingMappingAction.Passthrough
            End Get
            Set(ByVal Value As System.Data.MissingMappingAction)
                'do nothing
            End Set
        End Property

        ''' <summary>
        ''' Fixed at Ignore; assigning has no effect.
        ''' </summary>
        Public Property MissingSchemaAction() As System.Data.MissingSchemaAction Implements System.Data.IDataAdapter.MissingSchemaAction
            Get
                Return System.Data.MissingSchemaAction.Ignore
            End Get
            Set(ByVal Value As System.Data.MissingSchemaAction)
                'do nothing
            End Set
        End Property

        ''' <summary>
        ''' Each get returns a new, empty collection, so mappings added to it are not kept and play
        ''' no part in filling.
        ''' </summary>
        Public ReadOnly Property TableMappings() As System.Data.ITableMappingCollection Implements System.Data.IDataAdapter.TableMappings
            Get
                Return New System.Data.Common.DataTableMappingCollection
            End Get
        End Property

        ''' <summary>
        ''' Builds no schema and ignores schemaType. It returns the tables already in dataSet, or an
        ''' empty array when dataSet has none.
        ''' </summary>
        Public Overridable Function FillSchema(ByVal dataSet As System.Data.DataSet, ByVal schemaType As System.Data.SchemaType) As System.Data.DataTable() Implements System.Data.IDataAdapter.FillSchema
            Dim listReturn(dataSet.Tables.Count - 1) As System.Data.DataTable
            dataSet.Tables.CopyTo(listReturn, 0)
            Return listReturn
        End Function

        ''' <summary>
        ''' Cannot update a view
        ''' </summary>
        Public Overridable Function Update(ByVal dataSet As System.Data.DataSet) As Integer Implements System.Data.IDataAdapter.Update
            ' The adapter only reads, so any update attempt throws whatever the dataset contains.
            Throw New System.InvalidOperationException
        End Function

        ''' <summary>
        ''' Creates the four parameters on the first call only and returns the same array
        ''' afterwards, so values a caller sets on it are what the parameterless Fill and FillPage
        ''' overloads read back. Their values stay unset until SetFillParameters runs.
        ''' </summary>
        Public Overridable Function GetFillParameters() As System.Data.IDataParameter() Implements System.Data.IDataAdapter.GetFillParameters
            If fillDataParameters Is Nothing Then
                'Fill parameters of execution plan
                Dim param1 As New System.Data.SqlServerCe.SqlCeParameter("ClientEntryTypeID", System.Data.SqlDbType.Int)
                Dim param2 As New System.Data.SqlServerCe.SqlCeParameter("ClientPractitionerID", System.Data.SqlDbType.Int)
                Dim param3 As New System.Data.SqlServerCe.SqlCeParameter("IncludeInactiveClients", System.Data.SqlDbType.Bit)
                Dim param4 As New System.Data.SqlServerCe.SqlCeParameter("ClientAndThirdParty", System.Data.SqlDbType.Bit)
                fillDataParameters = New System.Data.SqlServerCe.SqlCeParameter() {param1, param2, param3, param4}
            End If
            Return fillDataParameters
        End Function

        ''' <summary>
        ''' The parameter array is built on the first call; every call stores its values, which the
        ''' parameterless Fill and FillPage overloads reuse.
        ''' </summary>
        Private Sub SetFillParameters( _
                clientEntryTypeID As Int32 _
                , clientPractitionerID As Int32 _
                , includeInactiveClients As Boolean _
                , clientAndThirdParty As Boolean _
            )
            ' Ensures the array exists so the positional writes below do not hit Nothing.
            If fillDataParameters Is Nothing Then
                GetFillParameters()
            End If
            ' Positions must match the order in GetFillParameters. The stored values outlive this
            ' call and feed the parameterless overloads.
            fillDataParameters(0).Value = clientEntryTypeID
            fillDataParameters(1).Value = clientPractitionerID
            fillDataParameters(2).Value = includeInactiveClients
            fillDataParameters(3).Value = clientAndThirdParty
        End Sub

        ''' <summary>
        ''' Initialize resets the working fields first, and only then is the connection taken for
        ''' the current transaction. Cleanup in Finally disposes dsDefault even when the query
        ''' throws. Returns 0, not the number of rows added.
        ''' </summary>
        Public Overridable Function Fill( _
                ByVal dataSet As dpClientListDataSet _
                , clientEntryTypeID As Int32 _
                , clientPractitionerID As Int32 _
                , includeInactiveClients As Boolean _
                , clientAndThirdParty As Boolean _
            ) As Integer Implements IdpClientListDataAdapter.Fill
            Initialize()
            Try
                ' Taken after Initialize, so a transaction found in the thread slot is the one
                ' used.
                connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
                dpClientListSet = dataSet

                SetFillParameters( _
                    clientEntryTypeID _
                    , clientPractitionerID _
                    , includeInactiveClients _
                    , clientAndThirdParty _
                )

                '-- Execute SELECT
                AV8ClientE = clientEntryTypeID
                ' executePrivate reads the filters from these fields, so they must be set before
                ' it runs.
                AV9ClientP = clientPractitionerID
                AV10Includ = includeInactiveClients
                AV11Client = clientAndThirdParty


                'rebuilds ORDERSTRING
                orderString = GetOrderString(Order, True)
                ' Rebuilt on every call so that changes made to Order since construction take
                ' effect.
                reverseOrderString = GetOrderString(Order, False)
                ' startRow 0 with maxRows -1 reads every row; executePrivate shows how -1 disables
                ' the limit.
                executePrivate(0, -1)
            Finally
                Cleanup()
            End Try
            Return 0
        End Function

        ''' <summary>
        ''' Same steps as Fill, but startRow and maxRows are passed through, so only that window of
        ''' the ordered result is added. Returns 0.
        ''' </summary>
        Public Overridable Function FillPage( _
                ByVal dataSet As dpClientListDataSet _
                , clientEntryTypeID As Int32 _
                , clientPractitionerID As Int32 _
                , includeInactiveClients As Boolean _
                , clientAndThirdParty As Boolean _
                , ByVal startRow As Integer _
                , ByVal maxRows As Integer _
            ) As Integer Implements IdpClientListDataAdapter.FillPage
            Initialize()
            Try
                connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
                dpClientListSet = dataSet

                SetFillParameters( _
                    clientEntryTypeID _
                    , clientPractitionerID _
                    , includeInactiveClients _
                    , clientAndThirdParty _
                )


                '-- Execute SELECT
                AV8ClientE = clientEntryTypeID
                AV9ClientP = clientPractitionerID
                AV10Includ = includeInactiveClients
                AV11Client = clientAndThirdParty


                'rebuilds ORDERSTRING
                orderString = GetOrderString(Order, True)
                reverseOrderString = GetOrderString(Order, False)
                ' Example: startRow 20 and maxRows 10 skip the first 20 matching rows and add at
                ' most the next 10.
                executePrivate(startRow, maxRows)
            Finally
                Cleanup()
            End Try
            Return 0
        End Function

        ''' <summary>
        ''' Gets number of record selected by select statement in fill
        ''' </summary>
        Public Overridable Function GetRecordCount( _
                clientEntryTypeID As Int32 _
                , clientPractitionerID As Int32 _
                , includeInactiveClients As Boolean _
                , clientAndThirdParty As Boolean _
            ) As Integer Implements IdpClientListDataAdapter.GetRecordCount
            Dim i As Integer
            Try
                ' Stores the values as Fill does, so a later parameterless Fill uses the same
                ' filters.
                SetFillParameters( _
                    clientEntryTypeID _
                    , clientPractitionerID _
                    , includeInactiveClients _
                    , clientAndThirdParty _
                )

                i = GetInternalRecordCount( _
                    clientEntryTypeID _
                    , clientPractitionerID _
                    , includeInactiveClients _
                    , clientAndThirdParty _
                )

            Finally
                ' Disposes dsDefault after the count, as Fill does.
                Cleanup()
            End Try
            Return i
        End Function
        ''' <summary>
        ''' Gets number of record selected by select statement in fill
        ''' </summary>
        Private Function GetInternalRecordCount( _
                    clientEntryTypeID As Int32 _
                    , clientPractitionerID As Int32 _
                    , includeInactiveClients As Boolean _
                    , clientAndThirdParty As Boolean _
                ) As Integer
            connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
            '-- Execute SELECT
            scmdbuf = "SELECT COUNT(*) FROM [Client]"
            ' The WHERE text follows the same rules as in executePrivate; keep the two in step so
            ' the count matches what Fill returns.
            sWhereString = ""
            ' After SetFillParameters the value is always set, so a zero argument is what turns
            ' this filter off. The number is written into the SQL text as formatted by
            ' StringUtil.Str, not bound as a parameter.
            If Not fillDataParameters(0).Value Is Nothing AndAlso clientEntryTypeID <> 0 Then
                ' The comparison is non-zero only when sWhereString already holds a condition, so
                ' every condition after the first gets an ' and' prefix.
                If String.Compare("".TrimEnd(CType(" ", Char())), sWhereString.TrimEnd(CType(" ", Char())), False, System.Globalization.CultureInfo.CurrentCulture) <> 0 Then
                    sWhereString = sWhereString & " and ([ClientEntryTypeID] = " & Deklarit.Utils.StringUtil.Str(CType(clientEntryTypeID, Decimal), 5, 0) & ")"
                Else
                    sWhereString = sWhereString & " ([ClientEntryTypeID] = " & Deklarit.Utils.StringUtil.Str(CType(clientEntryTypeID, Decimal), 5, 0) & ")"
                End If
            End If
            ' The practitioner filter also keeps clients with no practitioner: for 7, a row
            ' matches when its practitioner compares equal to 7 or is NULL.
            If Not fillDataParameters(1).Value Is Nothing AndAlso clientPractitionerID <> 0 Then
                If String.Compare("".TrimEnd(CType(" ", Char())), sWhereString.TrimEnd(CType(" ", Char())), False, System.Globalization.CultureInfo.CurrentCulture) <> 0 Then
                    sWhereString = sWhereString & " and ([ClientPractitionerID] = " & Deklarit.Utils.StringUtil.Str(CType(clientPractitionerID, Decimal), 9, 0) & " or [ClientPractitionerID] IS NULL)"
                Else
                    sWhereString = sWhereString & " ([ClientPractitionerID] = " & Deklarit.Utils.StringUtil.Str(CType(clientPractitionerID, Decimal), 9, 0) & " or [ClientPractitionerID] IS NULL)"
                End If
            End If
            ' Unless inactive clients are requested, rows with Deceased set are excluded. Rows
            ' whose Deceased is NULL fail the = 0 test and are excluded too.
            If includeInactiveClients = False Then
                If String.Compare("".TrimEnd(CType(" ", Char())), sWhereString.TrimEnd(CType(" ", Char())), False, System.Globalization.CultureInfo.CurrentCulture) <> 0 Then
                    sWhereString = sWhereString & " and ([Deceased] = 0)"
                Else
                    sWhereString = sWhereString & " ([Deceased] = 0)"
                End If
            End If
            ' Restricts entry types to 1 or 3. When a nonzero clientEntryTypeID is also given,
            ' both conditions must hold, so 2 combined with this flag matches no rows.
            If clientAndThirdParty Then
                If String.Compare("".TrimEnd(CType(" ", Char())), sWhereString.TrimEnd(CType(" ", Char())), False, System.Globalization.CultureInfo.CurrentCulture) <> 0 Then
                    sWhereString = sWhereString & " and (( [ClientEntryTypeID] = 1 or [ClientEntryTypeID] = 3))"
                Else
                    sWhereString = sWhereString & " (( [ClientEntryTypeID] = 1 or [ClientEntryTypeID] = 3))"
                End If
            End If
            ' Example: entry type 0, practitioner 5, inactive excluded and the flag off give WHERE
            ' ([ClientPractitionerID] compared with 5 or IS NULL) and ([Deceased] = 0). Zero IDs,
            ' inactive included and the flag off give no WHERE at all.
            If String.Compare("".TrimEnd(CType(" ", Char())), sWhereString.TrimEnd(CType(" ", Char())), False, System.Globalization.CultureInfo.CurrentCulture) <> 0 Then
                scmdbuf = scmdbuf & " WHERE " & sWhereString
            End If
            cmClientSelect1 = connDefault.GetNewCommand(scmdbuf, False)
            cmClientSelect1.ErrorMask = cmClientSelect1.ErrorMask Or Deklarit.Data.ErrorMask.NotFound
            ClientSelect1 = cmClientSelect1.FetchData()
            ' COUNT(*) returns one row, and a DBNull there is read as 0. The value is read with no
            ' Read call first, so FetchData is relied on to leave the reader on that row.
            If ClientSelect1.IsDBNull(0) Then
                m_RecordCount = 0
            Else
                m_RecordCount = ClientSelect1.GetInt32(0)
            End If
            ' Only the reader is closed here; the caller's Cleanup disposes the data store.
            ClientSelect1.Close()
            Return (m_RecordCount)
        End Function


        ''' <summary>
        ''' Fills a <see cref="System.Data.DataSet"/>.
        ''' </summary>
        Public Overridable Function Fill(ByVal dataSet As System.Data.DataSet) As Integer Implements System.Data.IDataAdapter.Fill, IdpClientListDataAdapter.Fill
            ' A typed set is filled directly. Any other DataSet gets a fresh typed set that is
            ' filled and then merged, so its rows arrive through DataSet.Merge and the method
            ' returns 0.
            dpClientListSet = TryCast(dataSet, dpClientListDataSet)
            If Not dpClientListSet Is Nothing Then
                ' Delegates to the parameterless typed overload, which throws ArgumentException
                ' unless an earlier call stored filter values.
                Return (Fill(dpClientListSet))
            Else
                dpClientListSet = New dpClientListDataSet()
                Fill(dpClientListSet)
                dataSet.Merge(dpClientListSet)
                Return (0)
            End If
        End Function


        ''' <summary>
        ''' Fills a <see cref="System.Data.DataSet"/>.
        ''' </summary>
        Public Overridable Function FillPage(ByVal dataSet As System.Data.DataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IdpClientListDataAdapter.FillPage
            ' Same dispatch as Fill(DataSet), limited to one page.
            dpClientListSet = TryCast(dataSet, dpClientListDataSet)
            If Not dpClientListSet Is Nothing Then
                Return (FillPage(dpClientListSet, startRow, maxRows))
            Else
                dpClientListSet = New dpClientListDataSet()
                FillPage(dpClientListSet, startRow, maxRows)
                dataSet.Merge(dpClientListSet)
                Return (0)
            End If
        End Function


        ''' <summary>
        ''' Fills a <see cref="dpClientListDataSet"/>.
        ''' </summary>
        ''' <remarks>The returnedValue will always be 0.</remarks>
        Public Overridable Function Fill(ByVal dataSet As dpClientListDataSet) As Integer Implements IdpClientListDataAdapter.Fill
            ' The values come back from the stored parameters as text and are parsed again. If no
            ' earlier call stored them, the array is Nothing and ArgumentException is thrown.
            If Not fillDataParameters Is Nothing Then
                Fill(dataSet, _
                    Int32.Parse(fillDataParameters(0).Value.ToString()), _
                    Int32.Parse(fillDataParameters(1).Value.ToString()), _
                    Boolean.Parse(fillDataParameters(2).Value.ToString()), _
                    Boolean.Parse(fillDataParameters(3).Value.ToString()))
            Else
                Throw New ArgumentException()
            End If
            Return 0
        End Function


        ''' <summary>
        ''' Fills a page of a <see cref="dpClientListDataSet"/>.
        ''' </summary>
        ''' <remarks>The returnedValue will always be 0.</remarks>
        Public Overridable Function FillPage(ByVal dataSet As dpClientListDataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IdpClientListDataAdapter.FillPage
            ' Reuses the stored filter values in the same way as the parameterless Fill, then
            ' fills only the requested page.
            If Not fillDataParameters Is Nothing Then
                FillPage(dataSet, _
                    Int32.Parse(fillDataParameters(0).Value.ToString()), _
                    Int32.Parse(fillDataParameters(1).Value.ToString()), _
                    Boolean.Parse(fillDataParameters(2).Value.ToString()), _
                    Boolean.Parse(fillDataParameters(3).Value.ToString()), _
                    startRow, maxRows)
            Else
                Throw New ArgumentException()
            End If
            Return 0
        End Function

        ''' <summary>
        ''' Public, but it depends on state that Fill and FillPage prepare first: connDefault,
        ''' dpClientListSet, the AV filter fields, fillDataParameters and orderString must all be
        ''' set before it runs.
        ''' </summary>
        Public Sub executePrivate(ByVal startRow As Int32, ByVal maxRows As Int32)
            '-- Execute SELECT
            scmdbuf = "SELECT [ClientGUID], [FirstName], [LastName], [ClientEntryTypeID], [PreferredPaymentTypeGUID], [ClientPractitionerID], [FriendlyClientID], [PreferredName], [RedFlag], [RedFlagNote], [Deceased] FROM [Client]"
            ' The WHERE rules mirror GetInternalRecordCount, reading the filter fields instead of
            ' arguments.
            sWhereString = ""
            If Not fillDataParameters(0).Value Is Nothing AndAlso AV8ClientE <> 0 Then
                If String.Compare("".TrimEnd(CType(" ", Char())), sWhereString.TrimEnd(CType(" ", Char())), False, System.Globalization.CultureInfo.CurrentCulture) <> 0 Then
                    sWhereString = sWhereString & " and ([ClientEntryTypeID] = " & Deklarit.Utils.StringUtil.Str(CType(AV8ClientE, Decimal), 5, 0) & ")"
                Else
                    sWhereString = sWhereString & " ([ClientEntryTypeID] = " & Deklarit.Utils.StringUtil.Str(CType(AV8ClientE, Decimal), 5, 0) & ")"
                End If
            End If
            If Not fillDataParameters(1).Value Is Nothing AndAlso AV9ClientP <> 0 Then
                If String.Compare("".TrimEnd(CType(" ", Char())), sWhereString.TrimEnd(CType(" ", Char())), False, System.Globalization.CultureInfo.CurrentCulture) <> 0 Then
                    sWhereString = sWhereString & " and ([ClientPractitionerID] = " & Deklarit.Utils.StringUtil.Str(CType(AV9ClientP, Decimal), 9, 0) & " or [ClientPractitionerID] IS NULL)"
                Else
                    sWhereString = sWhereString & " ([ClientPractitionerID] = " & Deklarit.Utils.StringUtil.Str(CType(AV9ClientP, Decimal), 9, 0) & " or [ClientPractitionerID] IS NULL)"
                End If
            End If
            If AV10Includ = False Then
                If String.Compare("".TrimEnd(CType(" ", Char())), sWhereString.TrimEnd(CType(" ", Char())), False, System.Globalization.CultureInfo.CurrentCulture) <> 0 Then
                    sWhereString = sWhereString & " and ([Deceased] = 0)"
                Else
                    sWhereString = sWhereString & " ([Deceased] = 0)"
                End If
            End If
            If AV11Client Then
                If String.Compare("".TrimEnd(CType(" ", Char())), sWhereString.TrimEnd(CType(" ", Char())), False, System.Globalization.CultureInfo.CurrentCulture) <> 0 Then
                    sWhereString = sWhereString & " and (( [ClientEntryTypeID] = 1 or [ClientEntryTypeID] = 3))"
                Else
                    sWhereString = sWhereString & " (( [ClientEntryTypeID] = 1 or [ClientEntryTypeID] = 3))"
                End If
            End If
            If String.Compare("".TrimEnd(CType(" ", Char())), sWhereString.TrimEnd(CType(" ", Char())), False, System.Globalization.CultureInfo.CurrentCulture) <> 0 Then
                scmdbuf = scmdbuf & " WHERE " & sWhereString
            End If
            ' Only the order text built with the ascending flag is appended, and an empty Order
            ' list leaves the query unsorted.
            If String.Compare(orderString.TrimEnd(CType(" ", Char())), "".TrimEnd(CType(" ", Char())), False, System.Globalization.CultureInfo.CurrentCulture) <> 0 Then
                scmdbuf = scmdbuf & orderString
            End If
            cmClientSelect2 = connDefault.GetNewCommand(scmdbuf, False)
            cmClientSelect2.ErrorMask = cmClientSelect2.ErrorMask Or Deklarit.Data.ErrorMask.NotFound

            ' Column values are read before the first Read call in the loop below, so FetchData is
            ' relied on to leave the reader on the first row, with HasMoreRows telling whether
            ' such a row exists.
            ClientSelect2 = cmClientSelect2.FetchData()
            ' Skips startRow rows by reading past them. If the result has fewer rows than that,
            ' HasMoreRows ends false and nothing is added.
            While cmClientSelect2.HasMoreRows AndAlso startRow > 0
                startRow -= 1
                cmClientSelect2.HasMoreRows = ClientSelect2.Read()
            End While
            ' After skipping, startRow is 0 whenever enough rows existed, so maxRows becomes the
            ' number of rows to add and startRow counts them. With startRow 20 and maxRows 10, 20
            ' rows are skipped, then rows are added while the counter runs from 0 to 9. With
            ' maxRows -1 the counter never reaches -1, so all remaining rows are added; maxRows 0
            ' adds none.
            maxRows += startRow
            While cmClientSelect2.HasMoreRows AndAlso maxRows <> startRow
                m_ClientGUID = dsDefault.Db.GetGuidNE(ClientSelect2, 0, m__ClientGUIDIsNull)
                ' FirstName and LastName lose their trailing spaces; the other strings are stored
                ' as read.
                m_FirstName = dsDefault.Db.GetString(ClientSelect2, 1, m__FirstNameIsNull).TrimEnd(CType(" ", Char()))
                m_LastName = dsDefault.Db.GetString(ClientSelect2, 2, m__LastNameIsNull).TrimEnd(CType(" ", Char()))
                m_ClientEntryTypeID = dsDefault.Db.GetInt32(ClientSelect2, 3, m__ClientEntryTypeIDIsNull)
                m_PreferredPaymentTypeGUID = dsDefault.Db.GetGuid(ClientSelect2, 4, m__PreferredPaymentTypeGUIDIsNull)
                m_ClientPractitionerID = dsDefault.Db.GetInt32(ClientSelect2, 5, m__ClientPractitionerIDIsNull)
                m_FriendlyClientID = dsDefault.Db.GetString(ClientSelect2, 6, m__FriendlyClientIDIsNull)
                m_PreferredName = dsDefault.Db.GetString(ClientSelect2, 7, m__PreferredNameIsNull)
                m_RedFlag = dsDefault.Db.GetBoolean(ClientSelect2, 8, m__RedFlagIsNull)
                m_RedFlagNote = dsDefault.Db.GetString(ClientSelect2, 9, m__RedFlagNoteIsNull)
                m_Deceased = dsDefault.Db.GetBoolean(ClientSelect2, 10, m__DeceasedIsNull)
                ' Built from the trimmed values: FirstName A and LastName B give 'B, A' and 'A B'.
                m_ClientLastFirstName = m_LastName & ", " & m_FirstName
                m_ClientFirstLastName = m_FirstName & " " & m_LastName
                ' Each column whose null flag is set receives DBNull, and every other column
                ' receives the value just read.
                rowClient = dpClientListSet.Client.NewClientRow()
                rowClient("ClientGUID") = IIf(m__ClientGUIDIsNull, CType(DBNull.Value, System.Object), CType(m_ClientGUID, System.Object))
                ' The two display names are set on every row, even when both name columns are
                ' NULL.
                rowClient.ClientFirstLastName = m_ClientFirstLastName
                rowClient.ClientLastFirstName = m_ClientLastFirstName
                rowClient("FirstName") = IIf(m__FirstNameIsNull, CType(DBNull.Value, System.Object), CType(m_FirstName, System.Object))
                rowClient("LastName") = IIf(m__LastNameIsNull, CType(DBNull.Value, System.Object), CType(m_LastName, System.Object))
                rowClient("ClientEntryTypeID") = IIf(m__ClientEntryTypeIDIsNull, CType(DBNull.Value, System.Object), CType(m_ClientEntryTypeID, System.Object))
                rowClient("PreferredPaymentTypeGUID") = IIf(m__PreferredPaymentTypeGUIDIsNull, CType(DBNull.Value, System.Object), CType(m_PreferredPaymentTypeGUID, System.Object))
                rowClient("ClientPractitionerID") = IIf(m__ClientPractitionerIDIsNull, CType(DBNull.Value, System.Object), CType(m_ClientPractitionerID, System.Object))
                rowClient("FriendlyClientID") = IIf(m__FriendlyClientIDIsNull, CType(DBNull.Value, System.Object), CType(m_FriendlyClientID, System.Object))
                rowClient("PreferredName") = IIf(m__PreferredNameIsNull, CType(DBNull.Value, System.Object), CType(m_PreferredName, System.Object))
                rowClient("RedFlag") = IIf(m__RedFlagIsNull, CType(DBNull.Value, System.Object), CType(m_RedFlag, System.Object))
                rowClient("RedFlagNote") = IIf(m__RedFlagNoteIsNull, CType(DBNull.Value, System.Object), CType(m_RedFlagNote, System.Object))
                ' AddRowClient also accepts the row, so filled rows end Unchanged rather than
                ' Added.
                AddRowClient()
                startRow += 1
                cmClientSelect2.HasMoreRows = ClientSelect2.Read()
            End While
            ' Closes the reader and disposes dsDefault. When the call comes from Fill or FillPage,
            ' their Finally runs Cleanup again.
            ClientSelect2.Close()
            Cleanup()
        End Sub


        ''' <summary>
        ''' Disposes the data store that holds the connection; it runs at the end of each fill and
        ''' count.
        ''' </summary>
        Protected Sub Cleanup()
            dsDefault.Dispose()
        End Sub


        ''' <summary>
        ''' Accepting the row right after adding it marks it as original data, so GetChanges reports
        ''' nothing and no pending insert is left behind for Update.
        ''' </summary>
        Private Sub AddRowClient()
            dpClientListSet.Client.AddClientRow(rowClient)
            rowClient.AcceptChanges()
        End Sub

        ''' <summary>
        ''' Default sort: FirstName, then LastName, both ascending.
        ''' </summary>
        Private Sub Init_order_Client()
            Order = New System.Collections.ArrayList()
            Order.Add(New OrderAttribute(Attribute.FirstName, True))
            Order.Add(New OrderAttribute(Attribute.LastName, True))
        End Sub

        ''' <summary>
        ''' Column names indexed by Attribute value. The order must match the enum, because
        ''' GetAttributeName and OrderAttribute look names up by the enum's integer value. Deceased
        ''' is selected but has no entry here, so it cannot be used for sorting.
        ''' </summary>
        Private Shared attributeNames() As String = New String() { _
            "[ClientGUID]" _
            , "[FirstName]" _
            , "[LastName]" _
            , "[ClientEntryTypeID]" _
            , "[PreferredPaymentTypeGUID]" _
            , "[ClientPractitionerID]" _
            , "[FriendlyClientID]" _
            , "[PreferredName]" _
            , "[RedFlag]" _
            , "[RedFlagNote]" _
        }

        ''' <summary>
        ''' A value outside 0 to 9 raises IndexOutOfRangeException from the array lookup.
        ''' </summary>
        Public Shared Function GetAttributeName(ByVal attribute As Attribute) As String
            Return (attributeNames(attribute))
        End Function

        ''' <summary>
        ''' Resets every working field so that nothing from a previous fill carries into the next
        ''' one, and loads the resource managers.
        ''' </summary>
        Private Sub Initialize()
            resourceManager = Deklarit.Utils.ResourceManager.Instance
            resourceManagerTables = New System.Resources.ResourceManager("Tables", System.Reflection.Assembly.GetExecutingAssembly())
            AV8ClientE = 0
            AV9ClientP = 0
            AV10Includ = False
            AV11Client = False
            scmdbuf = ""
            sWhereString = ""
            m_RecordCount = 0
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
            ' With no transaction set, takes the one stored in the thread's named data slot.
            ' GetData returns Nothing for an empty slot, which leaves Transaction Nothing.
            If Transaction() Is Nothing Then
                Transaction() = CType(System.Threading.Thread.GetData(System.Threading.Thread.GetNamedDataSlot(DeklaritTransaction.TransactionSlotName)), System.Data.IDbTransaction)
            End If
        End Sub

        ''' <summary>
        ''' One sort key: the attribute, its direction, and the bracketed column name that
        ''' GetOrderString writes into the ORDER BY text.
        ''' </summary>
        Public Class OrderAttribute
            Public OrderAttributeName As Attribute
            Public OrderAttributeAscending As Boolean
            Public OrderAttributeString As String

            Public Sub New(ByVal orderAttributeName As Attribute, ByVal orderAttributeAscending As Boolean)
                Me.OrderAttributeName = orderAttributeName
                Me.OrderAttributeAscending = orderAttributeAscending
                ' The column name is resolved once here, so changing OrderAttributeName later does
                ' not update OrderAttributeString.
                Me.OrderAttributeString = attributeNames(Me.OrderAttributeName)
            End Sub

            ''' <summary>
            ''' The single-argument form sorts ascending.
            ''' </summary>
            Public Sub New(ByVal orderAttributeName As Attribute)
                Me.OrderAttributeName = orderAttributeName
                Me.OrderAttributeAscending = True
                Me.OrderAttributeString = attributeNames(Me.OrderAttributeName)
            End Sub
        End Class

        ''' <summary>
        ''' The values index attributeNames, so they must stay 0 to 9 in the same order as that
        ''' array.
        ''' </summary>
        Public Enum Attribute As Integer
            ClientGUID = 0
            FirstName = 1
            LastName = 2
            ClientEntryTypeID = 3
            PreferredPaymentTypeGUID = 4
            ClientPractitionerID = 5
            FriendlyClientID = 6
            PreferredName = 7
            RedFlag = 8
            RedFlagNote = 9
        End Enum

    End Class

End Namespace
