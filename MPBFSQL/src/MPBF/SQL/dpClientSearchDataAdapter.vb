' Loads a client search result into the typed dpClientSearchDataSet. The result is the distinct
' Phone rows joined to their Client where ClientEntryTypeID is 1, filtered by up to six optional
' criteria and sorted by the Order list. Callers either pass criteria straight to Fill or
' FillPage, or set them on the array from GetFillParameters and then call the short overloads,
' which read them back. Each filling call resets state in Initialize, opens a connection, records
' the criteria, builds order clauses and runs executePrivate, which builds the SQL, skips and
' copies rows, then disposes the data store. GetRecordCount wraps the same query in COUNT(*), and
' Update always throws.
Imports system.data.sqlclient 
Imports System.Data.SqlTypes
Imports System.Data.Common
Imports Deklarit.Utils

Namespace MPBF.SQL
''' <summary>
''' Implements both the general IDataAdapter contract and the search-specific interface, so the
''' untyped Fill and FillPage overloads forward to the typed ones.
''' </summary>
Public Class dpClientSearchDataAdapter
    Implements IDataAdapter, IdpClientSearchDataAdapter


    ''' <summary>
    ''' Target dataset of the fill in progress; every Fill or FillPage overload replaces it before
    ''' rows are added.
    ''' </summary>
    Private dpClientSearchSet As dpClientSearchDataSet

    ''' <summary>
    ''' Passed to GetReadWriteConnection on each query; when still Nothing, Initialize takes it from
    ''' the thread's named data slot.
    ''' </summary>
    Private daCurrentTransaction As IDbTransaction

    'Fields to hold the filter conditions. 
    Private Sub Init_order_Phone()
        ' Starts with an empty list, so no ORDER BY is produced until callers add OrderAttribute
        ' entries.
        Order = New ArrayList

    End Sub
    Private sWhereString As String
    Dim filterCondition As String

    Private filterString As String

    Private filterStringCond As String

    Private orderString As String
    ''' <summary>
    ''' Same clause as orderString but with every sort direction flipped; rebuilt together with
    ''' orderString.
    ''' </summary>
    Private reverseOrderString As String
    Private orderArray As ArrayList

    ' DbParameters used during Fill of the dataset.
    Private fillDataParameters() As System.Data.Common.DbParameter
    ''' <summary>
    ''' A transaction set here before a fill takes priority, because Initialize only looks up the
    ''' thread slot when this is Nothing.
    ''' </summary>
    Public Property Transaction() As IDbTransaction Implements IdpClientSearchDataAdapter.Transaction
        Get
            Return daCurrentTransaction
        End Get
        Set(ByVal Value As IDbTransaction)
            daCurrentTransaction = Value
        End Set
    End Property
    ''' <summary>
    ''' Every element must be an OrderAttribute, or the For Each in GetOrderString fails the cast;
    ''' setting Nothing makes the next fill throw when Count is read.
    ''' </summary>
    Public Property Order() As ArrayList Implements IdpClientSearchDataAdapter.Order
        Get
            Return orderArray
        End Get
        Set(ByVal Value As ArrayList)
            orderArray = Value
        End Set
    End Property
    ' Loops through the composit key to build the order string.
    Public Shared Function GetOrderString(ByVal ListOrder As ArrayList, ByVal AscendingOrder As Boolean) As String
        Dim current As OrderAttribute
        Dim orderStr As String = ""
        Dim stmtDelimiter As String = ""

        Try
            ' Example: entries FirstName ascending and LastName descending with AscendingOrder
            ' True give " ORDER BY  T2.[FirstName],  T2.[LastName] DESC"; with False the DESC
            ' moves to FirstName. An empty list yields "".
            If ListOrder.Count > 0 Then
                stmtDelimiter = " ORDER BY "
            End If
            For Each current In ListOrder
                ' An entry whose direction matches AscendingOrder is written plain, otherwise with
                ' DESC, so False inverts the whole ordering.
                If current.OrderAttributeAscending = AscendingOrder Then
                    orderStr = orderStr & stmtDelimiter & " " & current.OrderAttributeString
                Else
                    orderStr = orderStr & stmtDelimiter & " " & current.OrderAttributeString & " DESC"
                End If
                ' After the first entry the prefix becomes a comma, so ORDER BY appears only once.
                stmtDelimiter = ", "
            Next
        Finally
        End Try
        Return orderStr
    End Function

    Public Property MissingMappingAction() As MissingMappingAction Implements IDataAdapter.MissingMappingAction
        Get
            ' Always Passthrough; the setter below discards any value.
            Return System.Data.MissingMappingAction.Passthrough
        End Get
        Set(ByVal Value As MissingMappingAction)
        End Set
    End Property

    Public Property MissingSchemaAction() As MissingSchemaAction Implements IDataAdapter.MissingSchemaAction
        Get
            ' Always Ignore; the setter below discards any value.
            Return System.Data.MissingSchemaAction.Ignore
        End Get
        Set(ByVal Value As MissingSchemaAction)
        End Set
    End Property

    Public ReadOnly Property TableMappings() As ITableMappingCollection Implements IDataAdapter.TableMappings
        Get
            ' A new empty collection on every read, so mappings a caller adds are never kept.
            Return New DataTableMappingCollection
        End Get
    End Property

    Public Overridable Function FillSchema(ByVal dataSet As DataSet, ByVal schemaType As SchemaType) As DataTable() Implements IDataAdapter.FillSchema

        ' Sized Count - 1 as VB upper bound; an empty dataset gives a zero-length array.
        Dim list(dataSet.Tables.Count - 1) As DataTable
        ' Returns the dataset's existing tables unchanged; schemaType is not consulted.
        dataSet.Tables.CopyTo(list, 0)
        Return list
    End Function

    Public Overridable Function Update(ByVal dataSet As DataSet) As Integer Implements IDataAdapter.Update
        ' Update not yet implemented. For FILL adapters
        Throw New InvalidOperationException()
    End Function

    Public Overridable Function GetFillParameters() As IDataParameter() Implements IDataAdapter.GetFillParameters

        ' The parameters are created once and reused, so values set through the returned array
        ' survive until the next SetFillParameters.
        If fillDataParameters Is Nothing Then
            ' Uses the provider registered under the SqlClient invariant name to create the
            ' parameter objects.
            Dim factory As DbProviderFactory = DbProviderFactories.GetFactory("System.Data.SqlClient")
            Dim clientFirstLastName As DbParameter = factory.CreateParameter
            clientFirstLastName.ParameterName = "ClientFirstLastName"
            clientFirstLastName.DbType = DbType.AnsiString
            Dim FirstName As DbParameter = factory.CreateParameter
            FirstName.ParameterName = "FirstName"
            FirstName.DbType = DbType.AnsiString
            Dim LastName As DbParameter = factory.CreateParameter
            LastName.ParameterName = "LastName"
            LastName.DbType = DbType.AnsiString
            Dim PhoneNo As DbParameter = factory.CreateParameter
            PhoneNo.ParameterName = "PhoneNo"
            PhoneNo.DbType = DbType.AnsiString
            Dim ClientGUID As DbParameter = factory.CreateParameter
            ClientGUID.ParameterName = "ClientGUID"
            ClientGUID.DbType = DbType.Guid
            Dim FriendlyClientID As DbParameter = factory.CreateParameter
            FriendlyClientID.ParameterName = "FriendlyClientID"
            FriendlyClientID.DbType = DbType.AnsiString

            ' Array position fixes meaning: index 0 is the combined name and index 4 the GUID;
            ' SetFillParameters, both query builders and the short Fill overloads all depend on
            ' this order.
            fillDataParameters = New DbParameter() {clientFirstLastName, FirstName, LastName, PhoneNo, ClientGUID, FriendlyClientID}
        End If

        ' The same array instance each time; the query text embeds the values as literals, so
        ' these objects serve as holders of the last criteria.
        Return fillDataParameters
    End Function


    Private Sub SetFillParameters(ByVal clientFirstLastName As String, ByVal firstName As String, ByVal lastName As String, ByVal phoneNo As String, ByVal clientGUID As System.Guid, ByVal friendlyClientID As String)
        ' Lets the parameterized overloads run without a prior GetFillParameters call.
        If fillDataParameters Is Nothing Then
            GetFillParameters()
        End If

        ' A Nothing string leaves Value as Nothing, which the query builders read as no filter for
        ' that column.
        fillDataParameters(0).Value = clientFirstLastName
        fillDataParameters(1).Value = firstName
        fillDataParameters(2).Value = lastName
        fillDataParameters(3).Value = phoneNo
        ' A Guid is boxed, so this Value is never Nothing here; Guid.Empty is what the builders
        ' skip instead.
        fillDataParameters(4).Value = clientGUID
        fillDataParameters(5).Value = friendlyClientID

    End Sub

    Public Overridable Overloads Function Fill(ByVal dataSet As dpClientSearchDataSet, ByVal clientFirstLastName As String, ByVal firstName As String, ByVal lastName As String, ByVal phoneNo As String, ByVal clientGUID As System.Guid, ByVal friendlyClientID As String) As Integer Implements IdpClientSearchDataAdapter.Fill
        ' Runs before anything else so the AV fields, row fields and transaction start from a
        ' known state.
        Initialize()
        Try
            connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

            dpClientSearchSet = dataSet
            ' Must precede executePrivate, which checks each fillDataParameters Value before
            ' applying the matching AV field.
            SetFillParameters(clientFirstLastName, firstName, lastName, phoneNo, clientGUID, friendlyClientID)


            'Initialize member variables to the values of current members in 
            ' Parameters.
            AV8ClientF = clientFirstLastName
            ' The AV fields are the copies executePrivate reads when building the WHERE clause.
            AV9FirstNa = firstName
            AV10LastNa = lastName
            AV11PhoneN = phoneNo
            AV12Client = clientGUID
            AV13Friend = friendlyClientID

            ' Rebuilt on every fill so changes made to Order after construction take effect.
            orderString = GetOrderString(Order, True)
            reverseOrderString = GetOrderString(Order, False)
            ' ctr starts at 0 and only increases, so it never equals -1 and every matching row is
            ' copied.
            executePrivate(0, -1)
        Finally
            Cleanup()
        End Try
        ' Returns 0 whatever the number of rows loaded; callers must count rows in the dataset.
        Return 0
    End Function

    Public Overridable Overloads Function FillPage(ByVal dataSet As dpClientSearchDataSet, ByVal clientFirstLastName As String, ByVal firstName As String, ByVal lastName As String, ByVal phoneNo As String, ByVal clientGUID As System.Guid, ByVal friendlyClientID As String, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IdpClientSearchDataAdapter.FillPage
        Initialize()
        Try
            connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

            dpClientSearchSet = dataSet

            SetFillParameters(clientFirstLastName, firstName, lastName, phoneNo, clientGUID, friendlyClientID)


            'Initialize member variables to the values of current members in 
            ' Parameters.
            AV8ClientF = clientFirstLastName
            AV9FirstNa = firstName
            AV10LastNa = lastName
            AV11PhoneN = phoneNo
            AV12Client = clientGUID
            AV13Friend = friendlyClientID


            orderString = GetOrderString(Order, True)
            reverseOrderString = GetOrderString(Order, False)
            ' Example: startRow 20 and maxRows 10 skip 20 rows and then copy at most 10.
            executePrivate(startRow, maxRows)
        Finally
            Cleanup()
        End Try
        Return 0
    End Function


    Public Overridable Function GetRecordCount(ByVal clientFirstLastName As String, ByVal firstName As String, ByVal lastName As String, ByVal phoneNo As String, ByVal clientGUID As System.Guid, ByVal friendlyClientID As String) As Integer Implements IdpClientSearchDataAdapter.GetRecordCount
        Try
            ' Does not call Initialize; it only records the criteria and counts with the current
            ' transaction field.
            SetFillParameters(clientFirstLastName, firstName, lastName, phoneNo, clientGUID, friendlyClientID)
            Return GetInternalRecordCount(clientFirstLastName, firstName, lastName, phoneNo, clientGUID, friendlyClientID)
        Finally
            Cleanup()
        End Try
    End Function


    Private Function GetInternalRecordCount(ByVal clientFirstLastName As String, ByVal firstName As String, ByVal lastName As String, ByVal phoneNo As String, ByVal clientGUID As System.Guid, ByVal friendlyClientID As String) As Integer
        connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

        ' The inner SELECT matches executePrivate's, so the count equals the number of distinct
        ' rows a full Fill returns, ignoring order.
        scmdbuf = "SELECT COUNT(*) FROM (" & "SELECT DISTINCT T1.[ClientGUID], T2.[FirstName], T2.[LastName], T1.[PhoneNo], T2.[ClientEntryTypeID], T2.[FriendlyClientID], T2.[PreferredName] FROM ([Phone] T1 INNER JOIN [Client] T2 ON T2.[ClientGUID] = T1.[ClientGUID])"

        ' Fixed base condition; each criterion below is appended with "and", so an empty
        ' sWhereString still gives valid SQL.
        scmdbuf &= " WHERE (T2.[ClientEntryTypeID] = 1)"

        sWhereString = ""
        ' Both checks are needed: a Nothing value skips the filter before Length would be read on
        ' a Nothing string.
        If (Not fillDataParameters(0).Value Is Nothing) Then
            If (clientFirstLastName.Length <> 0) Then
                ' Trailing blanks are trimmed, the text is padded with '%' wildcards and single
                ' quotes are doubled, so the match works as a prefix match on first and last name
                ' joined by a space.
                sWhereString = sWhereString + " and (T2.[FirstName] + ' ' + T2.[LastName] like '" + StringUtil.StringReplace(StringUtil.PadRight(StringUtil.RTrim(clientFirstLastName), 150, "%"), "'", "''") + "')"
            End If
        End If

        If (Not fillDataParameters(1).Value Is Nothing) Then
            If (firstName.Length <> 0) Then
                sWhereString = sWhereString + " and (T2.[FirstName] like '" + StringUtil.StringReplace(StringUtil.PadRight(StringUtil.RTrim(firstName), 50, "%"), "'", "''") + "')"
            End If
        End If

        If (Not fillDataParameters(2).Value Is Nothing) Then
            If (lastName.Length <> 0) Then
                sWhereString = sWhereString + " and (T2.[LastName] like '" + StringUtil.StringReplace(StringUtil.PadRight(StringUtil.RTrim(lastName), 50, "%"), "'", "''") + "')"
            End If
        End If

        If (Not fillDataParameters(3).Value Is Nothing) Then
            If (phoneNo.Length <> 0) Then
                sWhereString = sWhereString + " and (T1.[PhoneNo] like '" + StringUtil.StringReplace(StringUtil.PadRight(StringUtil.RTrim(phoneNo), 15, "%"), "'", "''") + "')"
            End If
        End If

        If (Not fillDataParameters(4).Value Is Nothing) Then
            ' Guid.Empty means no GUID filter; otherwise the GUID's string form is compared with
            ' equality rather than LIKE.
            If (clientGUID <> System.guid.empty) Then
                sWhereString = sWhereString + " and (T1.[ClientGUID] = '" & (clientGUID.toString() & "')")
            End If
        End If

        If (Not fillDataParameters(5).Value Is Nothing) Then
            If (friendlyClientID.Length <> 0) Then
                sWhereString = sWhereString + " and (T2.[FriendlyClientID] like '" + StringUtil.StringReplace(StringUtil.PadRight(StringUtil.RTrim(friendlyClientID), 20, "%"), "'", "''") + "')"
            End If
        End If

        scmdbuf = scmdbuf & sWhereString
        ' SQL Server requires an alias on a derived table, which is what QX supplies.
        scmdbuf = scmdbuf & ") AS QX"

        cmPhoneSelect1 = connDefault.GetCommand(scmdbuf, False)
        ' OR adds the ignore flag while keeping any bits already set on the command.
        cmPhoneSelect1.ErrorMask = (cmPhoneSelect1.ErrorMask Or Deklarit.Data.ErrorMask.IgnoreAllErrors)
        PhoneSelect1 = cmPhoneSelect1.FetchData()
        ' A NULL count is reported as 0.
        If PhoneSelect1.IsDBNull(0) Then
            m_RecordCount = 0
        Else
            m_RecordCount = PhoneSelect1.GetInt32(0)
        End If
        PhoneSelect1.Close()
        Return m_RecordCount
    End Function

    Public Overridable Overloads Function Fill(ByVal dataSet As DataSet) As Integer Implements IDataAdapter.Fill, IdpClientSearchDataAdapter.Fill

        ' TryCast gives Nothing for any dataset that is not the typed one, choosing the branch
        ' below.
        dpClientSearchSet = TryCast(dataSet, dpClientSearchDataSet)

        If Not dpClientSearchSet Is Nothing Then
            Return Fill(dpClientSearchSet)
        Else
            ' An untyped dataset receives the rows by Merge from a fresh typed set, and 0 is
            ' returned.
            dpClientSearchSet = New dpClientSearchDataSet
            Fill(dpClientSearchSet)
            dataSet.Merge(dpClientSearchSet)
            Return 0
        End If

    End Function

    Public Overridable Overloads Function FillPage(ByVal dataSet As DataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IdpClientSearchDataAdapter.FillPage

        dpClientSearchSet = TryCast(dataSet, dpClientSearchDataSet)

        If Not dpClientSearchSet Is Nothing Then
            Return FillPage(dpClientSearchSet, startRow, maxRows)
        Else
            dpClientSearchSet = New dpClientSearchDataSet
            FillPage(dpClientSearchSet, startRow, maxRows)
            dataSet.Merge(dpClientSearchSet)
            Return 0
        End If

    End Function


    Public Overridable Overloads Function Fill(ByVal dataSet As dpClientSearchDataSet) As Integer Implements IdpClientSearchDataAdapter.Fill
        ' Needs criteria stored earlier by GetFillParameters or a parameterized fill; otherwise
        ' ArgumentException.
        If Not fillDataParameters Is Nothing Then
            ' Convert.ToString turns a Nothing value into an empty string and GetParameterGuid
            ' turns it into Guid.Empty, so unset parameters apply no filter.
            Fill(dataSet, System.Convert.ToString(fillDataParameters(0).Value), System.Convert.ToString(fillDataParameters(1).Value), System.Convert.ToString(fillDataParameters(2).Value), System.Convert.ToString(fillDataParameters(3).Value), GetParameterGuid(fillDataParameters(4).Value), System.Convert.ToString(fillDataParameters(5).Value))
        Else
            Throw New ArgumentException
        End If
        Return 0
    End Function

    Public Overridable Overloads Function FillPage(ByVal dataSet As dpClientSearchDataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IdpClientSearchDataAdapter.FillPage
        If Not fillDataParameters Is Nothing Then
            FillPage(dataSet, System.Convert.ToString(fillDataParameters(0).Value), System.Convert.ToString(fillDataParameters(1).Value), System.Convert.ToString(fillDataParameters(2).Value), System.Convert.ToString(fillDataParameters(3).Value), GetParameterGuid(fillDataParameters(4).Value), System.Convert.ToString(fillDataParameters(5).Value), startRow, maxRows)
        Else
            Throw New ArgumentException
        End If
        Return 0
    End Function

    ' The methods below supports the selection of a "page" of records. It 
    ' is used when a number of rows (maxRows) are needed starting at a 
    ' specified row (startRow). This is used for instance to display a page 
    ' of rows on a Web form. Rows are returned in the sort order given by 
    ' the collection returned from the Order property.

    Public Sub executePrivate(ByVal startRow As Integer, ByVal maxRows As Integer)

        ' Counts copied rows; compared with maxRows to end a page.
        Dim ctr As Integer = 0
        scmdbuf = "SELECT DISTINCT T1.[ClientGUID], T2.[FirstName], T2.[LastName], T1.[PhoneNo], T2.[ClientEntryTypeID], T2.[FriendlyClientID], T2.[PreferredName] FROM ([Phone] T1 INNER JOIN [Client] T2 ON T2.[ClientGUID] = T1.[ClientGUID])"
        scmdbuf &= " WHERE (T2.[ClientEntryTypeID] = 1)"


        sWhereString = ""
        If (Not fillDataParameters(0).Value Is Nothing) Then
            If (AV8ClientF.Length <> 0) Then
                sWhereString = sWhereString + " and (T2.[FirstName] + ' ' + T2.[LastName] like '" + StringUtil.StringReplace(StringUtil.PadRight(StringUtil.RTrim(AV8ClientF), 150, "%"), "'", "''") + "')"
            End If
        End If

        If (Not fillDataParameters(1).Value Is Nothing) Then
            If (AV9FirstNa.Length <> 0) Then
                sWhereString = sWhereString + " and (T2.[FirstName] like '" + StringUtil.StringReplace(StringUtil.PadRight(StringUtil.RTrim(AV9FirstNa), 50, "%"), "'", "''") + "')"
            End If
        End If

        If (Not fillDataParameters(2).Value Is Nothing) Then
            If (AV10LastNa.Length <> 0) Then
                sWhereString = sWhereString + " and (T2.[LastName] like '" + StringUtil.StringReplace(StringUtil.PadRight(StringUtil.RTrim(AV10LastNa), 50, "%"), "'", "''") + "')"
            End If
        End If

        If (Not fillDataParameters(3).Value Is Nothing) Then
            If (AV11PhoneN.Length <> 0) Then
                sWhereString = sWhereString + " and (T1.[PhoneNo] like '" + StringUtil.StringReplace(StringUtil.PadRight(StringUtil.RTrim(AV11PhoneN), 15, "%"), "'", "''") + "')"
            End If
        End If

        If (Not fillDataParameters(4).Value Is Nothing) Then
            If (AV12Client <> System.guid.empty) Then
                sWhereString = sWhereString + " and (T1.[ClientGUID] = '" & (AV12Client.toString() & "')")
            End If
        End If

        If (Not fillDataParameters(5).Value Is Nothing) Then
            If (AV13Friend.Length <> 0) Then
                sWhereString = sWhereString + " and (T2.[FriendlyClientID] like '" + StringUtil.StringReplace(StringUtil.PadRight(StringUtil.RTrim(AV13Friend), 20, "%"), "'", "''") + "')"
            End If
        End If

        scmdbuf = scmdbuf & sWhereString

        ' Appends ORDER BY only when the clause is not blank, so an empty Order leaves database
        ' order.
        If orderString.TrimEnd(" "c) <> "".TrimEnd(" "c) Then
            scmdbuf &= orderString
        End If

        cmPhoneSelect2 = connDefault.GetCommand(scmdbuf, False)
        cmPhoneSelect2.ErrorMask = (cmPhoneSelect2.ErrorMask Or Deklarit.Data.ErrorMask.IgnoreAllErrors)
        PhoneSelect2 = cmPhoneSelect2.FetchData()
        ' Skip the start row.
        While cmPhoneSelect2.HasMoreRows AndAlso startRow > 0
            startRow -= 1
            cmPhoneSelect2.HasMoreRows = PhoneSelect2.Read()
        End While

        ' loops throug all rows up to maxRows (if any)
        While cmPhoneSelect2.HasMoreRows AndAlso ctr <> maxRows
            ' Each Get call also sets the matching IsNull flag, which later decides between DBNull
            ' and the value in the row.
            m_ClientGUID = dsDefault.Db.GetGuidNE(PhoneSelect2, 0, m__ClientGUIDIsNull)
            m_FirstName = dsDefault.Db.GetString(PhoneSelect2, 1, m__FirstNameIsNull).TrimEnd(" "c)
            m_LastName = dsDefault.Db.GetString(PhoneSelect2, 2, m__LastNameIsNull).TrimEnd(" "c)
            m_PhoneNo = dsDefault.Db.GetString(PhoneSelect2, 3, m__PhoneNoIsNull)
            m_ClientEntryTypeID = dsDefault.Db.GetInt32(PhoneSelect2, 4, m__ClientEntryTypeIDIsNull)
            m_FriendlyClientID = dsDefault.Db.GetString(PhoneSelect2, 5, m__FriendlyClientIDIsNull)
            m_PreferredName = dsDefault.Db.GetString(PhoneSelect2, 6, m__PreferredNameIsNull)
            m_FirstName = dsDefault.Db.GetString(PhoneSelect2, 1, m__FirstNameIsNull).TrimEnd(" "c)
            m_LastName = dsDefault.Db.GetString(PhoneSelect2, 2, m__LastNameIsNull).TrimEnd(" "c)
            m_ClientEntryTypeID = dsDefault.Db.GetInt32(PhoneSelect2, 4, m__ClientEntryTypeIDIsNull)
            m_FriendlyClientID = dsDefault.Db.GetString(PhoneSelect2, 5, m__FriendlyClientIDIsNull)
            m_PreferredName = dsDefault.Db.GetString(PhoneSelect2, 6, m__PreferredNameIsNull)
            ' Initialize derived members.
            If Not m__FirstNameIsNull AndAlso Not m__LastNameIsNull Then
                m_ClientFirstLastName = m_FirstName & " " & m_LastName
            Else
                m_ClientFirstLastName = ""
            End If

            ' Create dataset row.
            rowPhone = dpClientSearchSet.Phone.NewPhoneRow


            'ClientGUID 
            rowPhone.Item("ClientGUID") = IIf(m__ClientGUIDIsNull _
                    , CObj(DBNull.Value), CObj(m_ClientGUID))
            ' Assigned directly and never DBNull, because m_ClientFirstLastName is always a
            ' string.
            rowPhone.ClientFirstLastName = m_ClientFirstLastName

            'FirstName 
            rowPhone.Item("FirstName") = IIf(m__FirstNameIsNull _
                    , CObj(DBNull.Value), CObj(m_FirstName))

            'LastName 
            rowPhone.Item("LastName") = IIf(m__LastNameIsNull _
                    , CObj(DBNull.Value), CObj(m_LastName))

            'PhoneNo 
            rowPhone.Item("PhoneNo") = IIf(m__PhoneNoIsNull _
                    , CObj(DBNull.Value), CObj(m_PhoneNo))

            'ClientEntryTypeID 
            rowPhone.Item("ClientEntryTypeID") = IIf(m__ClientEntryTypeIDIsNull _
                    , CObj(DBNull.Value), CObj(m_ClientEntryTypeID))

            'FriendlyClientID 
            rowPhone.Item("FriendlyClientID") = IIf(m__FriendlyClientIDIsNull _
                    , CObj(DBNull.Value), CObj(m_FriendlyClientID))

            'PreferredName 
            rowPhone.Item("PreferredName") = IIf(m__PreferredNameIsNull _
                    , CObj(DBNull.Value), CObj(m_PreferredName))

            ' Adds the row and accepts it before ctr is incremented.
            AddRowPhone()
            ctr += 1
            ' Check to see if more rows.
            cmPhoneSelect2.HasMoreRows = PhoneSelect2.Read()
        End While

        PhoneSelect2.Close()

        ' Disposes the data store here; the calling Fill also runs Cleanup in its Finally.
        Cleanup()

    End Sub

    Protected Sub Cleanup()
        ' Disposes the data store created in the constructor.
        dsDefault.Dispose()
    End Sub

    Private Shared Function GetParameterGuid(ByVal value As Object) As System.Guid
        ' Nothing maps to Guid.Empty, the value the builders treat as no GUID filter.
        If value Is Nothing Then
            Return System.Guid.Empty
        End If
        ' Parses the value's string form; text that is not a GUID throws FormatException.
        Return New System.Guid(value.ToString())
    End Function

    Private Sub AddRowPhone()
        dpClientSearchSet.Phone.AddPhoneRow(rowPhone)
        ' AcceptChanges marks the row Unchanged, so loaded rows do not appear as pending inserts
        ' in GetChanges.
        rowPhone.AcceptChanges()
    End Sub

    ''' <summary>
    ''' Holds the row being filled between NewPhoneRow and AddRowPhone.
    ''' </summary>
    Dim rowPhone As dpClientSearchDataSet.PhoneRow

    ''' <summary>
    ''' SQL text built by GetInternalRecordCount and executePrivate; reset to "" by Initialize.
    ''' </summary>
    Private scmdbuf As String

    '==============================================================================

    ' Specifies the names of attributes in either 

    ' phone order string.

    Private Shared attributeNames() As String = _
        {"T1.[ClientGUID]", "T2.[FirstName]", "T2.[LastName]", _
         "T1.[PhoneNo]", "T2.[ClientEntryTypeID]", "T2.[FriendlyClientID]", _
         "T2.[PreferredName]"}

    '==============================================================================

    ' Used to specify one attribute for composite key order. 

    Public Class OrderAttribute

        ''' <summary>
        ''' Column chosen for this sort step; its ordinal indexes attributeNames.
        ''' </summary>
        Public OrderAttributeName As Attribute

        Public OrderAttributeAscending As Boolean

        ''' <summary>
        ''' Column expression with its T1 or T2 alias, matching the aliases in the SELECT so
        ''' GetOrderString can emit it directly.
        ''' </summary>
        Public OrderAttributeString As String

        Public Sub New(ByVal orderAttributeName As Attribute, ByVal orderAttributeAscending As Boolean)
            Me.OrderAttributeName = orderAttributeName
            Me.OrderAttributeAscending = orderAttributeAscending
            ' Relies on Attribute ordinals matching attributeNames positions; an unmatched ordinal
            ' throws IndexOutOfRangeException.
            OrderAttributeString = attributeNames(CInt(Me.OrderAttributeName))
        End Sub

        Public Sub New(ByVal orderAttributeName As Attribute)
            Me.OrderAttributeName = orderAttributeName
            ' Single-argument form defaults to ascending.
            OrderAttributeAscending = True
            OrderAttributeString = attributeNames(CInt(Me.OrderAttributeName))
        End Sub

    End Class
    '==============================================================================

    ' Specifies an attributes to be used both in specifying sort order and 

    ' composite primary key. 

    Public Enum Attribute

        ''' <summary>
        ''' Ordinal 0; each member's position indexes attributeNames, so both lists must keep the
        ''' same order.
        ''' </summary>
        ClientGUID

        FirstName

        LastName

        PhoneNo

        ClientEntryTypeID

        FriendlyClientID

        PreferredName

    End Enum

    ''' <summary>
    ''' Last result of GetInternalRecordCount.
    ''' </summary>
    Private m_RecordCount As Integer

    'Parameters

    Dim m_ClientEntryTypeID As Integer

    ''' <summary>
    ''' The AV fields hold the criteria of the current fill; Initialize clears them and the
    ''' parameterized overloads set them.
    ''' </summary>
    Private AV8ClientF As String

    Private AV9FirstNa As String

    Private AV10LastNa As String

    Private AV11PhoneN As String

    Private AV13Friend As String


    Private m_FirstName As String

    Private m_LastName As String

    Private m_PhoneNo As String

    Private m_FriendlyClientID As String

    Private m_PreferredName As String

    Private m_ClientFirstLastName As String

    ''' <summary>
    ''' Guid.Empty means no GUID filter.
    ''' </summary>
    Private AV12Client As System.Guid

    ' Generated form columns.

    Private m__ClientGUIDIsNull As Boolean

    ''' <summary>
    ''' Each m_ field holds the current reader row's value; its IsNull flag says whether DBNull goes
    ''' into the dataset row.
    ''' </summary>
    Private m_ClientGUID As System.Guid

    Private m__FirstNameIsNull As Boolean

    Private m__LastNameIsNull As Boolean

    Private m__PhoneNoIsNull As Boolean

    Private m__ClientEntryTypeIDIsNull As Boolean

    Private m__FriendlyClientIDIsNull As Boolean

    Private m__PreferredNameIsNull As Boolean

    ''' <summary>
    ''' Created once in the constructor and disposed by Cleanup after each query.
    ''' </summary>
    Dim dsDefault As Deklarit.Data.DataStore

    Dim resourceManager As System.Resources.ResourceManager

    Dim resourceManagerTables As System.Resources.ResourceManager


    ''' <summary>
    ''' Obtained anew at the start of each fill or count.
    ''' </summary>
    Dim connDefault As Deklarit.Data.ReadWriteConnection


    Dim cmPhoneSelect1 As Deklarit.Data.ReadWriteCommand

    Dim PhoneSelect1 As System.Data.IDataReader


    Dim cmPhoneSelect2 As Deklarit.Data.ReadWriteCommand

    Dim PhoneSelect2 As System.Data.IDataReader


    Public Sub New()
        MyBase.New()
        ' Builds the data store with a SQL Server handler, the configured connection string and
        ' the transaction slot name later read by Initialize.
        dsDefault = New Deklarit.Data.DataStore(New Deklarit.Data.SqlServer2005Handler(), "System.Data.SqlClient", Configuration.ConnectionString, DeklaritTransaction.TransactionSlotName)
        Init_order_Phone()
        ' Order is empty here, so both clauses start as "".
        orderString = GetOrderString(Order, True)
        reverseOrderString = GetOrderString(Order, False)
    End Sub
    Public Shared Function GetAttributeName(ByVal attribute As Attribute) As String

        ' Same ordinal lookup as OrderAttribute, with the same range limit.
        Return attributeNames(CInt(attribute))

    End Function

    '==============================================================================

    Private Sub Initialize()

        resourceManager = Deklarit.Utils.ResourceManager.Instance

        ' Loads resources named "Tables" from the executing assembly on each fill.
        resourceManagerTables = New System.Resources.ResourceManager("Tables", System.Reflection.Assembly.GetExecutingAssembly)


        ' Clearing the criteria here means the parameterized overloads must set them again after
        ' Initialize.
        AV8ClientF = ""

        AV9FirstNa = ""

        AV10LastNa = ""

        AV11PhoneN = ""

        AV12Client = System.guid.empty

        AV13Friend = ""

        scmdbuf = ""

        sWhereString = ""


        m_RecordCount = 0

        m__ClientGUIDIsNull = False

        m_ClientGUID = System.guid.empty


        m__FirstNameIsNull = False

        m_FirstName = ""


        m__LastNameIsNull = False

        m_LastName = ""

        m__PhoneNoIsNull = False

        m_PhoneNo = ""


        m__ClientEntryTypeIDIsNull = False

        m_ClientEntryTypeID = 0


        m__FriendlyClientIDIsNull = False

        m_FriendlyClientID = ""


        m__PreferredNameIsNull = False

        m_PreferredName = ""

        m_ClientFirstLastName = ""

        If Transaction Is Nothing Then
            ' Picks up a transaction stored in the thread's named data slot, so a fill can join
            ' the caller's transaction without setting the property.
            Transaction = CType(System.Threading.Thread.GetData(System.Threading.Thread.GetNamedDataSlot(DeklaritTransaction.TransactionSlotName)), IDbTransaction)
        End If

    End Sub


End Class
End Namespace
