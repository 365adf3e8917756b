Imports System.Data.SqlServerCe
Imports System.Text
Imports System.Reflection
Imports Deklarit.Utils
Imports Deklarit.Data

Namespace MPBF.SQLCE
    ''' <summary>
    ''' Read-only adapter over Templates. Fill and FillPage load rows, Update always throws, and the
    ''' IDataAdapter schema and mapping members return fixed values.
    ''' </summary>
    Public Class dpDefaultEmailMessageDataAdapter
        Implements System.Data.IDataAdapter, IdpDefaultEmailMessageDataAdapter

#Region "Private Members"

        Private dpDefaultEmailMessageSet As TemplatesDataSet
        ''' <summary>
        ''' The current transaction.
        ''' </summary>
        ''' <remarks></remarks>
        Private daCurrentTransaction As IDbTransaction

#End Region

#Region " Constructor "

        Public Sub New()
            dsDefault = New DataStore(New SqlCeHandler, Configuration.ConnectionString, DeklaritTransaction.TransactionSlotName)
            Init_order_Templates()
            Me.orderString = GetOrderString(Order, True)
            Me.reverseOrderString = GetOrderString(Order, False)
        End Sub

#End Region

#Region " Public Shared Attribute and OrderAttribute enumeration, members and methods "

#Region " public attributes "

        ''' <summary>
        ''' Enumerates the attributes available through this data adapter
        ''' </summary>
        ''' <remarks></remarks>
        Public Enum Attribute
            TemplateID
            TemplateName
            MessageSubjectLine
            ContactTypeID
            TemplateText
            DefaultTemplate
        End Enum

        ''' <summary>
        ''' Order must match the Attribute enum, because enum values index this array. The names are
        ''' unqualified because the queries read a single table.
        ''' </summary>
        Private Shared attributeNames() As String = {"[TemplateID]", "[TemplateName]", _
                                                            "[MessageSubjectLine]", "[ContactTypeID]", _
                                                            "[TemplateText]", "[DefaultTemplate]"}

#End Region

#Region " public OrderAttribute "

        Public Class OrderAttribute
            Public OrderAttributeName As dpDefaultEmailMessageDataAdapter.Attribute
            Public OrderAttributeAscending As Boolean
            Public OrderAttributeString As String

            Public Sub New(ByVal orderAttributeName As dpDefaultEmailMessageDataAdapter.Attribute, _
                            ByVal orderAttributeAscending As Boolean)
                Me.OrderAttributeName = orderAttributeName
                Me.OrderAttributeAscending = orderAttributeAscending
                ' An Attribute value outside the enum range throws IndexOutOfRangeException here.
                OrderAttributeString = dpDefaultEmailMessageDataAdapter.attributeNames(Me.OrderAttributeName)
            End Sub

            Public Sub New(ByVal orderAttributeName As dpDefaultEmailMessageDataAdapter.Attribute)
                Me.OrderAttributeName = orderAttributeName
                Me.OrderAttributeAscending = True
                OrderAttributeString = dpDefaultEmailMessageDataAdapter.attributeNames(Me.OrderAttributeName)
            End Sub

        End Class

#End Region
#End Region

#Region " 'public Properties' "
        ''' <summary>
        ''' Set or Get the transaction for doing the
        ''' database retrieval within a transaction. Every fill
        ''' or update function on this data adapter is working within
        ''' this transaction until it is commited or aborted.
        ''' if set to nothing, the database retrieval will be 
        ''' done within the transaction pending on the current
        ''' thread or will be done outside of a transaction.
        ''' </summary>
        ''' <value>a System.Data.Idb.Transaction object</value>
        ''' <returns>a System.Data.IDb.Transaction object</returns>
        ''' <remarks></remarks>
        Public Property Transaction() As IDbTransaction
            Get
                Return daCurrentTransaction
            End Get
            Set(ByVal Value As IDbTransaction)
                ' A value set here takes precedence. Initialize reads the thread's transaction
                ' slot only while this is Nothing.
                daCurrentTransaction = Value
            End Set
        End Property

#End Region

#Region " 'public sorting functions' "

#Region " 'public GetOrderString function' "
        ''' <summary>
        ''' Translates and ArrayList of OrderAttribute that defines the
        ''' order a SELECT statement is to return rows to an order by
        ''' string for SQL
        ''' </summary>
        ''' <param name="ListOrder">The ArrayList of OrderAttribute
        ''' to be used for the SELECT statement
        ''' </param>
        ''' <param name="AscendingOrder"> a Boolean value that is true if 
        ''' the DB retrieval is to be done in ascending
        ''' else the order must be reversed on each attribute.</param>
        ''' <returns>string for the order by clause</returns>
        ''' <remarks>Typically the OrderAttributeAscending will be
        ''' true and the AscendingRetrieval as well, returning
        ''' an ascending order string. If the OrderAttributeAscending
        ''' is set to false, the DESC keyword will be appended to
        ''' the order string. This allows to "toggle" the ascending
        ''' property of a given attribute depending on the navigation
        ''' direction.</remarks>
        Public Shared Function GetOrderString(ByVal ListOrder As System.Collections.ArrayList, ByVal AscendingOrder As Boolean) As String

            Dim orderElement As OrderAttribute
            Dim orderAttributesString As String = ""
            Dim orderByString As String = ""

            ' A Nothing or empty list yields an empty string and therefore no ORDER BY.
            If ListOrder Is Nothing Then
                Return orderAttributesString
            End If
            If ListOrder.Count > 0 Then
                orderByString = " ORDER BY "
            End If
            ' Elements must be this class's OrderAttribute. Instances of another class's nested
            ' OrderAttribute fail the cast.
            For Each orderElement In ListOrder
                ' DESC is added when an element's flag differs from AscendingOrder. A single
                ' ascending ContactTypeID gives " ORDER BY  [ContactTypeID]" for True and " ORDER
                ' BY  [ContactTypeID] DESC" for False.
                If orderElement.OrderAttributeAscending = AscendingOrder Then
                orderAttributesString = orderAttributesString & orderByString & " " & orderElement.OrderAttributeString
                Else
                    orderAttributesString = orderAttributesString & orderByString & " " & orderElement.OrderAttributeString & " DESC"
                End If
                orderByString = ", "
            Next

            Return orderAttributesString
        End Function
#End Region '  " 'public GetOrderString function' "

#Region " 'public Order' "
        ''' <summary>
        ''' Stores or returns an ArrayList of OrderAttribute 
        ''' elements to specify in which order the rows will be
        ''' returned. If Order is Nothing or an empty collection
        ''' the order in which the data is returned from the SQL
        ''' back-end is undefined
        ''' </summary>
        ''' <value>a collection of OrderAttribute or Nothing</value>
        ''' <returns>a collection of OrderAttribute or Nothing</returns>
        ''' <remarks></remarks>
        Public Property Order() As System.Collections.ArrayList
            Get
                Return orderArray
            End Get

            Set(ByVal Value As System.Collections.ArrayList)
                orderArray = Value
            End Set
        End Property
#End Region '  " 'public Order' "

#End Region '  " 'public sorting functions' "

#Region " 'public sorting members' "
        Private orderArray As System.Collections.ArrayList
#End Region '  " 'public sorting members' "

#Region " 'public Methods' "

#Region " 'public unused interface functions' "

        Public Property MissingMappingAction() As System.Data.MissingMappingAction Implements System.Data.IDataAdapter.MissingMappingAction
            Get
                ' Always Passthrough; the setter ignores assigned values.
                Return System.Data.MissingMappingAction.Passthrough
            End Get
            Set(ByVal Value As System.Data.MissingMappingAction)

            End Set
        End Property

        Public Property MissingSchemaAction() As System.Data.MissingSchemaAction Implements System.Data.IDataAdapter.MissingSchemaAction
            Get
                ' Always Ignore; the setter ignores assigned values.
                Return System.Data.MissingSchemaAction.Ignore
            End Get
            Set(ByVal Value As System.Data.MissingSchemaAction)

            End Set
        End Property

        Public ReadOnly Property TableMappings() As System.Data.ITableMappingCollection Implements System.Data.IDataAdapter.TableMappings
            Get
                ' Returns a new empty collection on every call, so mappings added to it are lost.
                Return New System.Data.Common.DataTableMappingCollection
            End Get
        End Property

        Public Overridable Function FillSchema(ByVal dataSet As System.Data.DataSet, ByVal schemaType As System.Data.SchemaType) As System.Data.DataTable() Implements System.Data.IDataAdapter.FillSchema
            Dim ListTable(dataSet.Tables.Count - 1) As DataTable
            dataSet.Tables.CopyTo(ListTable, 0)
            Return ListTable
        End Function

        ' *************************************************************
        ' Update functionality is not yet supported.
        ' *************************************************************

        Public Overridable Function Update(ByVal dataSet As System.Data.DataSet) As Integer Implements System.Data.IDataAdapter.Update
            ' The adapter is read-only, and every Update call throws.
            Throw New System.InvalidOperationException
        End Function

        Public Overridable Function GetFillParameters() As System.Data.IDataParameter() Implements System.Data.IDataAdapter.GetFillParameters
            ' Created once and reused. It stays empty because the fill queries take no parameters.
            If fillDataParameters Is Nothing Then
                fillDataParameters = New SqlCeParameter() {}
            End If
            Return fillDataParameters
        End Function

#End Region '  " 'public unused interface functions' "

#Region " 'public user callable' "

#Region " 'public Fill function' "

        ''' <summary>
        ''' Loads the dataset from all records pending on the current filter
        ''' Multiple tables dataset can be filled. Typical users will call
        ''' the strongly typed dataset version of the Fill function.
        ''' </summary>
        ''' <param name="dataSet">The dataset to be filled with records</param>
        ''' <returns>always returns 0</returns>
        ''' <remarks></remarks>
        Public Overridable Function Fill(ByVal dataSet As System.Data.DataSet) As Integer Implements System.Data.IDataAdapter.Fill, IdpDefaultEmailMessageDataAdapter.Fill

            dpDefaultEmailMessageSet = TryCast(dataSet, TemplatesDataSet)
            If Not dpDefaultEmailMessageSet Is Nothing Then
                ' The argument is typed TemplatesDataSet, so this call binds to the strongly typed
                ' overload and does not recurse.
                Fill = Fill(dpDefaultEmailMessageSet)
            Else
                ' Any other DataSet is loaded through a temporary TemplatesDataSet and then
                ' merged, which adds the Templates table and its columns when they are missing.
                ' dataSet must not be Nothing, or Merge throws after the query has already run.
                dpDefaultEmailMessageSet = New TemplatesDataSet
                Fill(dpDefaultEmailMessageSet)
                dataSet.Merge(dpDefaultEmailMessageSet)
                ' Returns 0 whatever the number of rows.
                Fill = 0
            End If

        End Function

#End Region '  " 'public Fill function' "

#Region " 'public FillPage function' "

        ''' <summary>
        ''' Loads the dataset from some records pending on the current
        ''' filter with respect of the order when specified. The number
        ''' of record/rows selected but not retreived accelerates the
        ''' retrieval process.
        ''' </summary>
        ''' <param name="dataSet">the dataset to be filled with the records</param>
        ''' <param name="startRow">the first row to select but skipped
        ''' </param>
        ''' <param name="maxRows">The maximum number of records to select
        ''' effectively or -1 for no limitation
        ''' </param>
        ''' <returns>always returns 0</returns>
        ''' <remarks>
        ''' Multiple-tables dataset can be used. Typical users will
        ''' call the strongly typed version of the function.
        ''' </remarks>
        Public Overridable Function FillPage(ByVal dataSet As System.Data.DataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IdpDefaultEmailMessageDataAdapter.FillPage
            dpDefaultEmailMessageSet = TryCast(dataSet, TemplatesDataSet)
            If Not dpDefaultEmailMessageSet Is Nothing Then
                ' The argument is typed TemplatesDataSet, so this binds to the strongly typed
                ' overload.
                FillPage = FillPage(dpDefaultEmailMessageSet, startRow, maxRows)
            Else
                dpDefaultEmailMessageSet = New TemplatesDataSet
                FillPage(dpDefaultEmailMessageSet, startRow, maxRows)
                dataSet.Merge(dpDefaultEmailMessageSet)
                FillPage = 0
            End If
        End Function
#End Region '  " 'public FillPage function' "

#Region " 'public strongly typed Fill function' "
        ''' <summary>
        ''' Loads the dataset from all records pending on the current
        ''' filter. Multiple tables can be filled. This function
        ''' (along with FillPage) is strongly typed and should be used
        ''' by applications.
        ''' </summary>
        ''' <param name="dataSet">the dataset to be filled with the records
        ''' </param>
        ''' <returns>always returns 0</returns>
        ''' <remarks></remarks>
        Public Overridable Function Fill(ByVal dataSet As TemplatesDataSet) As Integer Implements IdpDefaultEmailMessageDataAdapter.Fill

            ' Must come before the connection request, because it can set the transaction that
            ' GetReadWriteConnection receives.
            Initialize()

            Try
                connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

                dpDefaultEmailMessageSet = dataSet
                rowTemplates = dpDefaultEmailMessageSet.Templates.NewTemplatesRow()

                ' Order is read again on every fill, so changes made after construction apply to the
                ' next call.
                Me.orderString = GetOrderString(Order, True)
                Me.reverseOrderString = GetOrderString(Order, False)

                ' The Finally block disposes the data store even when the query throws.
                ' A start of 0 and a maximum of -1 load every matching row.
                executePrivate(0, -1)
            Finally
                Cleanup()
            End Try

            Return 0
        End Function
#End Region '  " 'public strongly typed Fill function' "

#Region " 'public strongly typed FillPage function' "
        ''' <summary>
        ''' Loads the dataset from some records pending on the current
        ''' filter with respect of the order when specified. The number
        ''' of record/rows selected but not retreived accelerates
        ''' the retrieval process. Multiple tables can be filled.
        ''' This function (along with Fill) is strongly typed and
        ''' should be used by applications.
        ''' </summary>
        ''' <param name="dataSet">the dataset to be filled with the records</param>
        ''' <param name="startRow">the first row to select but skipped</param>
        ''' <param name="maxRows">The maximum number of records to select
        ''' effectively or -1 for no limitation
        ''' </param>
        ''' <returns>always returns 0</returns>
        ''' <remarks></remarks>
        Public Overridable Function FillPage(ByVal dataSet As TemplatesDataSet, _
                            ByVal startRow As Integer, _
                            ByVal maxRows As Integer) As Integer Implements IdpDefaultEmailMessageDataAdapter.FillPage
            Initialize()

            ' Obtain database command in available slot
            Try
                connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

                dpDefaultEmailMessageSet = dataSet
                rowTemplates = dpDefaultEmailMessageSet.Templates.NewTemplatesRow()

                ' Get ordering clause strings, one in the reverse order
                ' of the other for hasPrev and HasNext function.
                Me.orderString = GetOrderString(Order, True)
                Me.reverseOrderString = GetOrderString(Order, False)

                executePrivate(startRow, maxRows)
            Finally
                Cleanup()
            End Try

            Return 0

        End Function
#End Region '  " 'public strongly typed FillPage function' "

#Region " 'public GetRecordCount function' "

        ''' <summary>
        '''  Get the total number of records pending on the current filter 
        '''  conditions. This value is 0 (zero) if fill has not been called before.
        ''' </summary>
        ''' <returns>The number of records pending on the current filter
        ''' </returns>
        ''' <remarks></remarks>
        Public Overridable Function GetRecordCount() As Integer Implements IdpDefaultEmailMessageDataAdapter.GetRecordCount

            ' This runs a COUNT query on every call, whether or not a fill has run. It does not
            ' call Initialize, so it uses Transaction as currently set.
            Try
                GetRecordCount = GetInternalRecordCount()
            Finally
                Cleanup()
            End Try

        End Function
#End Region '  " 'public GetRecordCount function' "

#End Region '  " 'public user callable' "

#End Region  '  " 'public Methods' "

#Region " 'private GetInternalRecordCount function' "

        Private Function GetInternalRecordCount() As Integer
            connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
            ' Filter and the fixed conditions are applied the same way as in executePrivate, so the
            ' count matches the number of rows Fill adds.
            Dim filterStringCond As String = " WHERE " & filterString & "  ([ContactTypeID] = 2) AND ([DefaultTemplate] = 1)"
            scmdbuf = "SELECT COUNT(*) FROM [Templates]" & filterStringCond & "  "
            cmTemplatesSelect1 = connDefault.GetNewCommand(scmdbuf, False)
            cmTemplatesSelect1.ErrorMask = cmTemplatesSelect1.ErrorMask Or ErrorMask.NoInteraction
            TemplatesSelect1 = cmTemplatesSelect1.FetchData()

            ' A DBNull result is reported as 0.
            If TemplatesSelect1.IsDBNull(0) Then
                m_RecordCount = 0
            Else
                m_RecordCount = TemplatesSelect1.GetInt32(0)
            End If
            TemplatesSelect1.Close()

            Return m_RecordCount

        End Function
#End Region '  " 'private GetInternalRecordCount function' "

#Region " 'private executePrivate function' "

        ' This function is used to execute both the strongly-typed
        ' Fill function as well as the DataSet filling one.

        Public Sub executePrivate(ByVal startRow As Integer, ByVal maxRows As Integer)

            Dim rowCount As Integer
            ' filterString goes directly before the fixed conditions with no separator added here.
            ' An unset Filter leaves Nothing, which & treats as empty.
            m_WhereString = " WHERE " & filterString & "  ([ContactTypeID] = 2) AND ([DefaultTemplate] = 1)"
            ' Reader ordinals 0 to 5 follow this column list, which matches the Attribute enum
            ' order.
            scmdbuf = ("SELECT [TemplateID], [TemplateName], [MessageSubjectLine], [ContactTypeID], [TemplateText], [DefaultTemplate] FROM [Templates]" & m_WhereString & " " & orderString & "  ")
            cmTemplatesSelect2 = connDefault.GetNewCommand(scmdbuf, False)
            cmTemplatesSelect2.ErrorMask = cmTemplatesSelect2.ErrorMask Or ErrorMask.NoInteraction
            TemplatesSelect2 = cmTemplatesSelect2.FetchData()

            ' Paging happens on the client side: startRow rows are read and discarded. A startRow
            ' of zero or less skips nothing. For example, startRow 10 and maxRows 5 add the 11th
            ' to 15th rows.
            While cmTemplatesSelect2.HasMoreRows AndAlso (startRow > 0)
                startRow -= 1
                cmTemplatesSelect2.HasMoreRows = TemplatesSelect2.Read()
            End While

            rowCount = 0

            ' rowCount starts at 0 and only grows, so a maxRows of -1 or any other negative value
            ' never matches and every remaining row is read. A maxRows of 0 adds no rows.
            While (cmTemplatesSelect2.HasMoreRows) AndAlso (rowCount <> maxRows)
                ' Values are read before the reader advances, so this loop expects the reader to
                ' be on a row whenever HasMoreRows is true. Each Get call sets its IsNull flag by
                ' reference.
                m_TemplateID = dsDefault.Db.GetInt32(TemplatesSelect2, 0, m__TemplateIDIsNull)
                m_TemplateName = dsDefault.Db.GetString(TemplatesSelect2, 1, m__TemplateNameIsNull)
                m_MessageSubjectLine = dsDefault.Db.GetString(TemplatesSelect2, 2, m__MessageSubjectLineIsNull)
                m_ContactTypeID = dsDefault.Db.GetInt32(TemplatesSelect2, 3, m__ContactTypeIDIsNull)
                m_TemplateText = dsDefault.Db.GetString(TemplatesSelect2, 4, m__TemplateTextIsNull)
                m_DefaultTemplate = dsDefault.Db.GetBoolean(TemplatesSelect2, 5, m__DefaultTemplateIsNull)
                ' A new row is needed for every record, because a row already added to the table
                ' cannot be added again.
                rowTemplates = dpDefaultEmailMessageSet.Templates.NewTemplatesRow()
                ' The null flags become DBNull, so null columns stay null instead of taking the 0,
                ' empty or False buffer defaults.
                rowTemplates.Item("TemplateID") = IIf(Me.m__TemplateIDIsNull, DBNull.Value, Me.m_TemplateID)
                rowTemplates.Item("TemplateName") = IIf(Me.m__TemplateNameIsNull, DBNull.Value, Me.m_TemplateName)
                rowTemplates.Item("MessageSubjectLine") = IIf(Me.m__MessageSubjectLineIsNull, DBNull.Value, Me.m_MessageSubjectLine)
                rowTemplates.Item("ContactTypeID") = IIf(Me.m__ContactTypeIDIsNull, DBNull.Value, Me.m_ContactTypeID)
                rowTemplates.Item("TemplateText") = IIf(Me.m__TemplateTextIsNull, DBNull.Value, Me.m_TemplateText)
                rowTemplates.Item("DefaultTemplate") = IIf(Me.m__DefaultTemplateIsNull, DBNull.Value, Me.m_DefaultTemplate)
                AddRowTemplates()
                rowCount += 1
                cmTemplatesSelect2.HasMoreRows = TemplatesSelect2.Read()
            End While

            TemplatesSelect2.Close()

            Cleanup()

        End Sub

#End Region

#Region "select preparation and cleanup functions"
        Protected Sub Cleanup()
            dsDefault.Dispose()
        End Sub

        Private Sub AddRowTemplates()
            dpDefaultEmailMessageSet.Templates.AddTemplatesRow(rowTemplates)
            ' AcceptChanges marks the loaded rows Unchanged, so they do not appear as pending
            ' inserts.
            rowTemplates.AcceptChanges()
        End Sub
#End Region

#Region " Filter clause attributes "

        ''' <summary>
        ''' Set or return the condition for the filter applied to the
        ''' SELECT statement generated by the fill or GetListOf function.
        ''' The filter condition part does must not contain the WHERE
        ''' keyword. All attributes names used in the filter condition
        ''' must be preceded by the table name hosting this attribute.
        ''' String Constants expressions must be surrounded by single
        ''' stright quotes. (I.E: MyTable.MyAttribute="MyValue"). The
        ''' filter is taken into account only if its specified before
        ''' the fill or GetListOf function is executed
        ''' </summary>
        ''' <value>a String value</value>
        ''' <returns>a String value</returns>
        ''' <remarks></remarks>
        Public Property Filter() As String Implements IdpDefaultEmailMessageDataAdapter.Filter

            Get
                Filter = filterCondition
            End Get
            Set(ByVal Value As String)
                filterCondition = Value
                ' filterString is read at query time, so assign Filter before Fill or FillPage.
                filterString = Deklarit.Data.QueryHelper.AddFilterString(filterCondition)
            End Set

        End Property

        Private filterCondition As String

        Private filterString As String

        Private filterStringCond As String

        Private orderString As String

        Private reverseOrderString As String


#End Region '  " Filter clause attributes "

#Region " 'private init_order functions' "

        Private Sub Init_order_Templates()
            Order = New System.Collections.ArrayList
            ' Every selected row has ContactTypeID = 2, so TemplateID is added to fix the rows'
            ' relative order. FillPage's skip count depends on that order being stable.
            Order.Add(New OrderAttribute(Attribute.ContactTypeID, True))
            Order.Add(New OrderAttribute(Attribute.TemplateID, True))
        End Sub

#End Region '  " 'private init_order functions' "

#Region " public shared getAttributeName function "
        ''' <summary>
        ''' Get the database name of the attribute passed as parameter.
        ''' </summary>
        ''' <param name="attribute">A member of the Attribute enumeration</param>
        ''' <returns>a string attribute</returns>
        ''' <remarks></remarks>
        Public Shared Function GetAttributeName(ByVal attribute As Attribute) As String
            Return attributeNames(attribute)
        End Function
#End Region '  " public shared getAttributeName function "

#Region " 'private dataset select variables and functions' "

#Region " 'private properties"
        Private fillDataParameters() As SqlCeParameter
        Private rowTemplates As TemplatesDataSet.TemplatesRow

        Private m_RecordCount As Integer
        Private m_TemplateID As Integer
        Private m_ContactTypeID As Integer

        Dim scmdbuf As String

        Dim m_WhereString As String
        Private m__TemplateIDIsNull As Boolean
        Private m__TemplateNameIsNull As Boolean
        Private m__MessageSubjectLineIsNull As Boolean
        Private m__ContactTypeIDIsNull As Boolean
        Private m__TemplateTextIsNull As Boolean
        Private m__DefaultTemplateIsNull As Boolean
        Private m_DefaultTemplate As Boolean
        Private m_TemplateText As String
        Private m_TemplateName As String
        Private m_MessageSubjectLine As String
#End Region

#Region " private members"
        Private dsDefault As DataStore
        Private resourceManager As System.Resources.ResourceManager
        Private resourceManagerTables As System.Resources.ResourceManager
        Private connDefault As ReadWriteConnection
        Private cmTemplatesSelect1 As ReadWriteCommand
        Private TemplatesSelect1 As IDataReader
        Private cmTemplatesSelect2 As ReadWriteCommand
        Private TemplatesSelect2 As IDataReader
#End Region

#Region " 'private Initialize function'"

        Private Sub Initialize()

            resourceManager = Deklarit.Utils.ResourceManager.Instance
            resourceManagerTables = New System.Resources.ResourceManager("Tables", System.Reflection.Assembly.GetExecutingAssembly)

            scmdbuf = ""
            m_WhereString = ""

            m_RecordCount = 0

            m__TemplateIDIsNull = False
            m_TemplateID = 0
            m__TemplateNameIsNull = False
            m_TemplateName = ""
            m__MessageSubjectLineIsNull = False
            m_MessageSubjectLine = ""
            m__ContactTypeIDIsNull = False
            m_ContactTypeID = 0
            m__TemplateTextIsNull = False
            m_TemplateText = ""
            m__DefaultTemplateIsNull = False
            m_DefaultTemplate = False


            ' Without an explicit Transaction, the transaction in the thread's named data slot is
            ' used, and that slot must hold an IDbTransaction or Nothing. Once set, the value
            ' stays in Transaction for later calls on this instance.
            If Transaction Is Nothing Then
                Transaction = System.Threading.Thread.GetData(System.Threading.Thread.GetNamedDataSlot(vellaLix.MPBF.SQLCE.DeklaritTransaction.TransactionSlotName))
            End If

        End Sub

#End Region

#End Region

    End Class
End Namespace
