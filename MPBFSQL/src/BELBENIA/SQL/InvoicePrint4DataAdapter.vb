Imports System.Data
Imports System.Data.Common
Imports Deklarit.Data
Imports Deklarit.Utils
Imports system.Collections
Imports System.Reflection
Imports System.Threading


Namespace MPBF.SQL

''' <summary>
''' Reads a non-parameterized dataset.  You can supply the where condition as a string but the attribute values are hardcoded.  
''' </summary>
''' <remarks>
''' The dataset generated can be displayed in a form, a datagrid etc.  If you use the SQL statement as is it will return as many record as you have.  
''' However, you may elect to add more conditions to the WHERE statement.   
''' Or you may want to just return a small number of records then click on a next button to show more data.  
''' It is easy to write your own SQL statement to get a page of data.&lt;br&gt;&lt;br&gt;
''' There are several ways to implement this DataAdapter.  You can instantiate the DataAdapter then call Fill with just the dataset.
''' In this case the data returned to the dataset will just be everything in the table (if you did not set up a where condition in the WHERE clause.
''' You may want to allow the user to perhaps select from one or more fields in a database, 
''' and only return those records that match that parameter.  
''' In this case the programmer will add a where condition to the variable 'm_whereString' based on the value(s) of the parameters 
''' selected by the user (or from some other selection mechanism.
''' If you have parameters you would like to use in your where condition you will need to call the add_parms method 
''' after you have instantiated the class.  You will need to supply the attribute name and an object containing the data to be used as a parameter.
''' </remarks>
Public Class InvoicePrint4DataAdapter
    Implements system.Data.IDataAdapter
    Implements IInvoicePrint4DataAdapter

    Public Sub New()
        dsDefault = New DataStore(New SqlServer2005Handler(), "System.Data.SqlClient", Configuration.ConnectionString, DeklaritTransaction.TransactionSlotName)
        Init_order_Providerdetails()
        orderString = GetOrderString(Me.[Order], True)
        reverseOrderString = GetOrderString(Me.[Order], False)
    End Sub
    ''' <summary>
    ''' If using a transaction then you set a pointer to the transaction.  This must be INSIDE the transaction.
    ''' This means you have to create your own DB Connection  
    ''' See the CallMeInsideATransaction class for an example.
    ''' </summary>

    Public Property Transaction() As IDbTransaction Implements IInvoicePrint4DataAdapter.Transaction
        Get
            Return daCurrentTransaction
        End Get
        Set(ByVal value As IDbTransaction)
            daCurrentTransaction = value
        End Set
    End Property
    Private daCurrentTransaction As IDbTransaction

    ''' <summary>
    ''' Allows you to set the order to be applied to the processing to the dataset.
    ''' You can specify any combination of attributes.
    ''' The OrderAttribute class is structure containing the attribute name and a true/false for Ascending order
    ''' If you like to see data sorted on LocationID and LocationID then just add these attributes to the order array in the class 
    ''' that will read the data from this DataAdapter.
    ''' </summary>

    Public Property [Order]() As ArrayList Implements IInvoicePrint4DataAdapter.Order
        Get
            Return orderArray
        End Get
        Set(ByVal Value As ArrayList)
            orderArray = Value
        End Set
    End Property
    Private orderArray As ArrayList

    ''' <summary> Returns the order string for the selected order conditions and sort sequence </summary>
    Public Overloads Shared Function GetOrderString(ByVal ListOrder As ArrayList, ByVal AscendingOrder As Boolean) As String
        Dim currentAttribute As OrderAttribute
        Dim orderString As String = ""
        Dim orderSep As String = ""
        Dim orderIterator As IEnumerator

        If ListOrder.Count > 0 Then
            orderSep = " ORDER BY "
        End If
        'iterate and add order by
        Try
            orderIterator = ListOrder.GetEnumerator()
            While (orderIterator.MoveNext())
                currentAttribute = CType(orderIterator.Current, OrderAttribute)
                If currentAttribute.OrderAttributeAscending = AscendingOrder Then
                    orderString &= orderSep & " " & currentAttribute.OrderAttributeString
                Else
                    orderString &= orderSep & " " & currentAttribute.OrderAttributeString & " DESC"
                End If
                orderSep = ", "
            End While
        Finally
            If TypeOf orderIterator Is IDisposable Then
                TryCast(orderIterator, IDisposable).Dispose()
            End If
        End Try
        Return orderString
    End Function
    Public Property MissingMappingAction() As System.Data.MissingMappingAction Implements System.Data.IDataAdapter.MissingMappingAction
        Get
            Return System.Data.MissingMappingAction.Passthrough
        End Get
        Set(ByVal Value As System.Data.MissingMappingAction)
        End Set
    End Property
    Public Property MissingSchemaAction() As System.Data.MissingSchemaAction Implements System.Data.IDataAdapter.MissingSchemaAction
        Get
            Return System.Data.MissingSchemaAction.Ignore
        End Get
        Set(ByVal Value As System.Data.MissingSchemaAction)
        End Set
    End Property
    Public ReadOnly Property TableMappings() As ITableMappingCollection Implements system.Data.IDataAdapter.TableMappings
        Get
            Return New DataTableMappingCollection()
        End Get
    End Property
    Private fillDataParameters As System.Data.Common.DbParameter()
    Dim InvoicePrint4Set As InvoicePrint4DataSet
    Dim rowProviderDetails As InvoicePrint4DataSet.ProviderDetailsRow

    Dim AV8Locatio As Integer
    Dim AV9UserID As Integer
    Public Overridable Function FillSchema(ByVal dataSet As system.Data.DataSet, ByVal schemaType As SchemaType) As System.Data.DataTable() Implements system.Data.IDataAdapter.FillSchema
        'temp variable to be populated and returned
        Dim dataTableArray As DataTable() = New DataTable(dataSet.Tables.Count - 1) {}
        dataSet.Tables.CopyTo(dataTableArray, 0)
        Return dataTableArray
    End Function
    Public Overridable Function Update(ByVal dataSet As system.Data.DataSet) As Integer Implements system.Data.IDataAdapter.Update

        ' Throw InvalidOperationException for now.  If we decide to implement Update, we should
        ' add sets of [Open, MoveNext, GetValues, Close] calls here, one per
        ' Insert/Update/Remove statement in the SQL text.
        Throw New InvalidOperationException()
    End Function
    ' ------------------------------------------------------------------------------------
    ' Methods to get input parameters for Fill()
    ' ------------------------------------------------------------------------------------

    Public Overridable Function GetFillParameters() As System.Data.IDataParameter() Implements system.Data.IDataAdapter.GetFillParameters
        If fillDataParameters Is Nothing Then
            Dim factory As DbProviderFactory = DbProviderFactories.GetFactory("System.Data.SqlClient")
            Dim LocationID As DbParameter = factory.CreateParameter()
            LocationID.ParameterName = "LocationID"
            LocationID.DbType = System.Data.DbType.Int32
            Dim UserID As DbParameter = factory.CreateParameter()
            UserID.ParameterName = "UserID"
            UserID.DbType = System.Data.DbType.Int32
            fillDataParameters = New DbParameter() {LocationID, UserID}
        End If
        Return fillDataParameters
    End Function

    Private Sub SetFillParameters(ByVal locationID As Integer, ByVal userID As Integer)

        If Me.fillDataParameters Is Nothing Then
            Me.GetFillParameters()
        End If
        Me.fillDataParameters(0).Value = locationID
        Me.fillDataParameters(1).Value = userID
    End Sub

    ''' <summary>
    ''' The fill method for a non-parameterized dataset.
    ''' In situations where some condition has to be applied, the condition can be added directly to the filterCondition variable.    
    ''' The method will return the number of the rows processed.
    ''' </summary>
    ''' <param name="dataSet">The dataset being filled by the adapter.  You can get this from the reader.</param>
    ''' <returns>Number of rows processed.</returns>
    ''' <remarks>
    ''' The value 0 is returned if the number of rows processed is unknown.  The actual table fill occurs in a inner method, executePrivate.  
    ''' You use FillPage if you are going to return only a subset of the number of rows in the table.  
    ''' The parameters for the SQL statement are managed by the Reader.</remarks>
    Public Overloads Overridable Function Fill(ByVal dataSet As InvoicePrint4DataSet, ByVal locationID As Integer, ByVal userID As Integer) As Integer Implements IInvoicePrint4DataAdapter.Fill
        Initialize()
        Try
            connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
            Me.InvoicePrint4Set = dataSet
            Me.SetFillParameters(locationID, userID)
            AV8Locatio = locationID
            AV9UserID = userID
            orderString = GetOrderString(Me.[Order], True)
            reverseOrderString = GetOrderString(Me.[Order], False)
            Me.executePrivate(0, -1)
        Finally
            Me.Cleanup()
        End Try
        Return 0
    End Function

    ''' <summary>
    ''' FillPage is a method for a non-parameterised dataset.
    ''' In situations where some condition has to be applied, the condition can be added directly to the filterCondition variable.    
    ''' </summary>
    ''' <param name="maxRows">Number of rows to be read for a page.</param>
    ''' <param name="startRow">Starting point in the result set. startRow = 0 means that you read from the first row that meets the where condition.</param>
    ''' <param name="dataSet">The dataset being filled by the adapter.</param>
    ''' <returns>Number of rows processed (the value is always 0 since the total number of records is unknown. </returns>
    Public Overloads Overridable Function FillPage(ByVal dataSet As InvoicePrint4DataSet, ByVal locationID As Integer, ByVal userID As Integer, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IInvoicePrint4DataAdapter.FillPage
        Initialize()
        Try
            connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
            Me.InvoicePrint4Set = dataSet
            Me.SetFillParameters(locationID, userID)
            AV8Locatio = locationID
            AV9UserID = userID
            orderString = GetOrderString(Me.[Order], True)
            reverseOrderString = GetOrderString(Me.[Order], False)
            Me.executePrivate(startRow, maxRows)
        Finally
            Me.Cleanup()
        End Try
        Return 0

    End Function

    ''' <summary>
    ''' The method for getting the number of records affected in an operation.
    ''' In situations where some condition has to be applied, the condition can be added directly to the filterCondition variable.    
    ''' You can get a complete count of the number selected records if you run the SQL statement for fill first.
    ''' The recommended approach is to run getRecfordCount first to get the total number of records that satisfy the where condition.
    ''' </summary>
    ''' <returns>Total number of records for the query.</returns>
    Public Overridable Function GetRecordCount(ByVal locationID As Integer, ByVal userID As Integer) As Integer Implements IInvoicePrint4DataAdapter.GetRecordCount
        Try
            Me.SetFillParameters(locationID, userID)
            Return Me.GetInternalRecordCount(locationID, userID)
        Finally
            Me.Cleanup()
        End Try
    End Function
    ''' <summary>
    ''' Get the number of records meeting the conditions.
    ''' </summary>
    ''' <param name="locationID"></param>
    ''' <param name="userID"></param>
    ''' <returns>number of records</returns>
    ''' <remarks>Only called by getRecordCount</remarks>
    Private Function GetInternalRecordCount(ByVal locationID As Integer, ByVal userID As Integer) As Integer
        connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
        Dim whereString As String = " WHERE " & filterString & "  (TM1.[LocationID] = @LocationID) AND (TM1.[UserID] = @UserID)"
        scmdbuf = "SELECT COUNT(*) FROM ([ProviderDetails] TM1 INNER JOIN [HealthFund] T2 ON T2.[HealthFundGUID] = TM1.[HealthFundGUID])" & whereString & "  "
        cmProviderDetailsSelect1 = connDefault.GetCommand(scmdbuf, False)
        If cmProviderDetailsSelect1.IDbCommand.Parameters.Count = 0 Then
            cmProviderDetailsSelect1.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@LocationID", System.Data.DbType.Int32))
            cmProviderDetailsSelect1.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@UserID", System.Data.DbType.Int32))
        End If
        cmProviderDetailsSelect1.SetParameter(0, locationID)
        cmProviderDetailsSelect1.SetParameter(1, userID)
        cmProviderDetailsSelect1.ErrorMask = cmProviderDetailsSelect1.ErrorMask Or ErrorMask.ReturnNoErrors
        ProviderDetailsSelect1 = cmProviderDetailsSelect1.FetchData()
        If ProviderDetailsSelect1.IsDBNull(0) Then
            m_RecordCount = 0
        Else
            m_RecordCount = ProviderDetailsSelect1.GetInt32(0)
        End If
        ProviderDetailsSelect1.Close()
        Return m_RecordCount
    End Function
    ''' <summary>
    ''' This is the standard IDataAdapter Fill method.  It fills the dataset only.  None of the parameters are set.
    ''' </summary>
    ''' <param name="dataSet">The dataset to be filled by the method.</param>
    ''' <returns>0 since rowcount is unknown</returns>
    Public Overridable Overloads Function Fill(ByVal dataSet As system.Data.DataSet) As Integer Implements system.Data.IDataAdapter.Fill, IInvoicePrint4DataAdapter.Fill

        If dataSet Is Nothing Then
            Throw New ArgumentNullException("dataSet")
        End If
        InvoicePrint4Set = TryCast(dataSet, InvoicePrint4DataSet)
        If Not InvoicePrint4Set Is Nothing Then
            Return Fill(InvoicePrint4Set)
        Else
            InvoicePrint4Set = New InvoicePrint4DataSet()
            Fill(InvoicePrint4Set)
            dataSet.Merge(InvoicePrint4Set)
        End If
        Return 0
    End Function

    ''' <summary>
    ''' FillPage is a method for a non-parameterised dataset.
    ''' In situations where some condition has to be applied, the condition can be added directly to the filterCondition variable.    
    ''' </summary>
    ''' <param name="maxRows">Number of rows to be read for a page.</param>
    ''' <param name="startRow">Starting point in the result set. startRow = 0 means that you read from the first row that meets the where condition.</param>
    ''' <param name="dataSet">The dataset being filled by the adapter.</param>
    ''' <returns>Number of rows processed (the value is always 0 since the total number of records is unknown. </returns>
    Public Overridable Overloads Function FillPage(ByVal dataSet As system.Data.DataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IInvoicePrint4DataAdapter.FillPage

        If dataSet Is Nothing Then
            Throw New ArgumentNullException("dataSet")
        End If
        InvoicePrint4Set = TryCast(dataSet, InvoicePrint4DataSet)
        If Not InvoicePrint4Set Is Nothing Then
            Return FillPage(InvoicePrint4Set, startRow, maxRows)
        Else
            InvoicePrint4Set = New InvoicePrint4DataSet()
            FillPage(InvoicePrint4Set, startRow, maxRows)
            dataSet.Merge(InvoicePrint4Set)
        End If
        Return 0
    End Function
    ''' <summary>
    ''' Uses the fillDataParameters array to initialize the variables required in the executePrivate code.
    ''' Then just runs the Private method with the values set in the fillDataParameters
    ''' </summary>
    ''' <param name="dataSet"></param>
    ''' <returns>Normally the number of records, but this is not possible at the moment</returns>
    Public Overridable Overloads Function Fill(ByVal dataSet As InvoicePrint4DataSet) As Integer Implements IInvoicePrint4DataAdapter.Fill
        If Not fillDataParameters Is Nothing Then
            Fill(dataSet, Integer.Parse(fillDataParameters(0).Value.ToString), integer.Parse(fillDataParameters(1).Value.ToString))
        Else
            Throw New ArgumentException
        End If
        Return 0
    End Function
    ''' <summary>
    ''' Uses the fillDataParameters array to initialize the variables required in the PRIVATE code, then Calls the PRIVATE method.
    ''' There is no need to use the callparms method when using the default parms.
    ''' </summary>
    ''' <param name="dataSet"></param>
    ''' <returns>0 since total number of records is unknown</returns>
    Public Overridable Overloads Function FillPage(ByVal dataSet As InvoicePrint4DataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IInvoicePrint4DataAdapter.FillPage
        If Not fillDataParameters Is Nothing Then
            FillPage(dataSet, Integer.Parse(fillDataParameters(0).Value.ToString), integer.Parse(fillDataParameters(1).Value.ToString), startRow, maxRows)
        Else
            Throw New ArgumentException
        End If
        Return 0
    End Function

    ''' <summary>
    ''' This is the method that does the actual DB Select and the fill.<BR>
    ''' If the ConnectionString Is the connection string used in the Web.config or App.Config file associated 
    ''' with the project where the Dataset will be used.
    ''' </summary>
    ''' <param name="maxRows">Number of rows to be returned by the select.</param>
    ''' <param name="startRow">Starting point in the result set to retrieve data.</param>
    ''' <remarks>
    ''' Most of the processing has to do with the page logic.<br>
    ''' <br> The maxRows parameter allows the programmer to read each page separately, if maxrows = -1 then all the records are 
    ''' read and there is no paging.<br> 
    ''' <br>The startRow parameter identifies the STARTING point for the read.  For the first page startRow should be set to 0
    ''' (zero) and maxRows to the number of rows in the page.  To get each subsequent page this value is incremented by the 
    ''' maxRows parameter.  It will usually be the same as the maxRows parameter, but does not have to be.
    ''' </remarks>
    Public Sub executePrivate(ByVal startRow As Integer, ByVal maxRows As Integer)

        '<summary> Process the LocationID and UserID attributes and set the values in the SELECT statement.</summary>

        m_WhereString = " WHERE " & filterString & "  (TM1.[LocationID] = @LocationID) AND (TM1.[UserID] = @UserID)"

        Dim iCount As Integer
        If maxRows >= 0 Then
            If startRow = 0 Then
                'first page
                scmdbuf = "SELECT TOP " + maxRows.ToString + " " + " TM1.[LocationID], TM1.[UserID], TM1.[ProviderDetailsGUID], TM1.[HealthFundGUID], TM1.[ProviderNumber], T2.[HealthFund] " + " FROM ([ProviderDetails] TM1 INNER JOIN [HealthFund] T2 ON T2.[HealthFundGUID] = TM1.[HealthFundGUID])" + m_WhereString + "" + orderString + ""
            Else
                ' Remove trailing blanks from m_whereString and store in a local variable
                Dim trimmedWhere As String = m_WhereString.TrimEnd(New [Char]() {" "c})

                ' Compare trimmedWhere to an empty string and generate the appropriate value for the local variable that holds
                ' the separator between WHERE clauses
                If String.Compare(trimmedWhere, "".TrimEnd(New [Char]() {" "c}), False, System.Globalization.CultureInfo.CurrentCulture) = 0 Then
                    sWhereSep = " WHERE "
                Else
                    sWhereSep = " AND "
                End If

                'other pages
                Dim pageOrder As String = orderString
                If pageOrder = "" Then
                    pageOrder = " ORDER BY " & GetAttributeName(Attribute.LocationID)
                End If
                scmdbuf = " SELECT * FROM ( " + "SELECT  TM1.[LocationID], TM1.[UserID], TM1.[ProviderDetailsGUID], TM1.[HealthFundGUID], TM1.[ProviderNumber], T2.[HealthFund], ROW_NUMBER() OVER " + " ( " + pageOrder + " ) AS DK_PAGENUM  " + " FROM ([ProviderDetails] TM1 INNER JOIN [HealthFund] T2 ON T2.[HealthFundGUID] = TM1.[HealthFundGUID]) " + m_WhereString + " ) AS DK_PAGE WHERE DK_PAGENUM BETWEEN " + (startRow + 1).ToString + " AND " + (startRow + maxRows).ToString + " ORDER BY DK_PAGENUM"
            End If
        Else
            'No paging
            scmdbuf = "SELECT TM1.[LocationID], TM1.[UserID], TM1.[ProviderDetailsGUID], TM1.[HealthFundGUID], TM1.[ProviderNumber], T2.[HealthFund] FROM ([ProviderDetails] TM1 INNER JOIN [HealthFund] T2 ON T2.[HealthFundGUID] = TM1.[HealthFundGUID])" + m_WhereString + "" + orderString + " "
        End If

        cmProviderDetailsSelect2 = connDefault.GetCommand(scmdbuf, False)
        If cmProviderDetailsSelect2.IDbCommand.Parameters.Count = 0 Then
            cmProviderDetailsSelect2.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@LocationID", System.Data.DbType.Int32))
            cmProviderDetailsSelect2.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@UserID", System.Data.DbType.Int32))
        End If
        cmProviderDetailsSelect2.SetParameter(0, AV8Locatio)
        cmProviderDetailsSelect2.SetParameter(1, AV9UserID)

        cmProviderDetailsSelect2.ErrorMask = cmProviderDetailsSelect2.ErrorMask Or ErrorMask.ReturnNoErrors
        ProviderDetailsSelect2 = cmProviderDetailsSelect2.FetchData()
        iCount = 0
        While cmProviderDetailsSelect2.HasMoreRows AndAlso iCount <> maxRows

            m_LocationID = dsDefault.Db.GetInt32(ProviderDetailsSelect2, 0, m__LocationIDIsNull)
            m_UserID = dsDefault.Db.GetInt32(ProviderDetailsSelect2, 1, m__UserIDIsNull)
            m_ProviderDetailsGUID = dsDefault.Db.GetGuidNE(ProviderDetailsSelect2, 2, m__ProviderDetailsGUIDIsNull)
            m_HealthFundGUID = dsDefault.Db.GetGuidNE(ProviderDetailsSelect2, 3, m__HealthFundGUIDIsNull)
            m_ProviderNumber = dsDefault.Db.GetString(ProviderDetailsSelect2, 4, m__ProviderNumberIsNull)
            m_HealthFund = dsDefault.Db.GetString(ProviderDetailsSelect2, 5, m__HealthFundIsNull)
            m_HealthFund = dsDefault.Db.GetString(ProviderDetailsSelect2, 5, m__HealthFundIsNull)
            rowProviderDetails = InvoicePrint4Set.ProviderDetails.NewProviderDetailsRow()
            rowProviderDetails("LocationID") = IIf(m__LocationIDIsNull, System.Convert.DBNull, m_LocationID)
            rowProviderDetails("UserID") = IIf(m__UserIDIsNull, System.Convert.DBNull, m_UserID)
            rowProviderDetails("ProviderDetailsGUID") = IIf(m__ProviderDetailsGUIDIsNull, System.Convert.DBNull, m_ProviderDetailsGUID)
            rowProviderDetails("HealthFundGUID") = IIf(m__HealthFundGUIDIsNull, System.Convert.DBNull, m_HealthFundGUID)
            rowProviderDetails("ProviderNumber") = IIf(m__ProviderNumberIsNull, System.Convert.DBNull, m_ProviderNumber)
            rowProviderDetails("HealthFund") = IIf(m__HealthFundIsNull, System.Convert.DBNull, m_HealthFund)

            AddRowProviderdetails()
            iCount += 1
            cmProviderDetailsSelect2.HasMoreRows = ProviderDetailsSelect2.Read()
        End While
        ProviderDetailsSelect2.Close()
        Cleanup()
    End Sub
    ' Cleanup
    Protected Sub Cleanup()
        dsDefault.Dispose()
    End Sub
    'Added Local DataRow to add to the DataSet Table for Providerdetails
    Private Sub AddRowProviderdetails()
        InvoicePrint4Set.ProviderDetails.AddProviderDetailsRow(rowProviderDetails)
        rowProviderDetails.AcceptChanges()
    End Sub
    Public Property Filter() As String Implements IInvoicePrint4DataAdapter.Filter
        Get
            Return filterCondition
        End Get

        Set(ByVal Value As String)
            filterCondition = Value
            filterString = QueryHelper.AddFilterString(filterCondition)
        End Set
    End Property

    Private filterCondition As String
    Private filterString As String
    Private filterStringCond As String
    Private Shared attributeNames As String() = {"TM1.[LocationID]", "TM1.[UserID]", "TM1.[ProviderDetailsGUID]", "TM1.[HealthFundGUID]", "TM1.[ProviderNumber]", "T2.[HealthFund]"}
    Private Sub Init_order_Providerdetails()
        Me.[Order] = New ArrayList()
        Me.[Order].Add(New OrderAttribute(Attribute.LocationID, True))
    End Sub
    ''' <summary>
    ''' Returns an attribute name.
    ''' The attribute names are defined in the setname structure in the class.
    ''' </summary>
    ''' <param name="attribute">attribute name is a index into the attributeNames array</param>
    ''' <returns>String with attribute name</returns>
    ''' <remarks>This is used by a number of the methods to get the attribute name.</remarks>
    Public Shared Function GetAttributeName(ByVal attribute As Attribute) As String
        Return attributeNames(attribute)
    End Function
    Private orderString As String
    Private reverseOrderString As String
    ''' <summary>
    ''' The enumerated types identifying each attribute.
    ''' </summary>
    Public Enum Attribute

        LocationID
        UserID
        ProviderDetailsGUID
        HealthFundGUID
        ProviderNumber
        HealthFund


    End Enum
    ''' <summary>
    ''' Resets the working variables.
    ''' NOTE:  DOES NOT initialize the Order Array.
    ''' The Order array is created when an instance of the class is created and the order is set to default order.
    ''' </summary>
    Private Sub Initialize()

        m_ResourceManager = Deklarit.Utils.ResourceManager.Instance
        ' The rest of the reader methods will reference messages and static data
        ' from the Tables resource file, so instantiate the resource manager for that file
        resourceManagerTables = New System.Resources.ResourceManager("Tables", Assembly.GetExecutingAssembly())
        ' Cursor:ProviderDetailsSelect2
        AV8Locatio = 0
        AV9UserID = 0
        scmdbuf = ""
        Me.m_WhereString = ""
        m_RecordCount = 0
        sWhereSep = ""

        Me.m__LocationIDIsNull = False
        m_LocationID = 0
        Me.m__UserIDIsNull = False
        m_UserID = 0
        Me.m__ProviderDetailsGUIDIsNull = False
        m_ProviderDetailsGUID = System.Guid.Empty
        Me.m__HealthFundGUIDIsNull = False
        m_HealthFundGUID = System.Guid.Empty
        Me.m__ProviderNumberIsNull = False
        m_ProviderNumber = ""
        Me.m__HealthFundIsNull = False
        m_HealthFund = ""

        'If a transaction has been started then the transaction variable points to the correct DeklaritTransaction class.
        'If no transaction is pending then the current transaction is empty, and must be avaluated from the Thread Data area
        If Transaction Is Nothing Then
            Transaction = CType(Thread.GetData(Thread.GetNamedDataSlot(DeklaritTransaction.TransactionSlotName)), IDbTransaction)
        End If

    End Sub
    Private m_ResourceManager As System.Resources.ResourceManager
    Private resourceManagerTables As System.Resources.ResourceManager
    Dim m_RecordCount As Integer
    Dim sWhereSep As String

    Dim m_LocationID As Integer
    Dim m__LocationIDIsNull As Boolean
    Dim m_UserID As Integer
    Dim m__UserIDIsNull As Boolean
    Dim scmdbuf As String
    Dim m_WhereString As String
    Dim m_ProviderDetailsGUID As System.Guid
    Dim m__ProviderDetailsGUIDIsNull As Boolean
    Dim m_HealthFundGUID As System.Guid
    Dim m__HealthFundGUIDIsNull As Boolean
    Dim m_ProviderNumber As String
    Dim m__ProviderNumberIsNull As Boolean
    Dim m_HealthFund As String
    Dim m__HealthFundIsNull As Boolean
    Dim dsDefault as DataStore
    Dim connDefault As ReadWriteConnection
    Dim cmProviderDetailsSelect1 as ReadWriteCommand
    Dim ProviderDetailsSelect1 As System.Data.IDataReader
    Dim cmProviderDetailsSelect2 as ReadWriteCommand
    Dim ProviderDetailsSelect2 As System.Data.IDataReader
    ''' <summary> Defines the attributes that can be used as order field entries. </summary>
    Public Class OrderAttribute
        ''' <summary> Constructor </summary>
        Public Sub New(ByVal orderAttributeName As Attribute, ByVal orderAttributeAscending As Boolean)
            Me.OrderAttributeName = orderAttributeName
            Me.OrderAttributeAscending = orderAttributeAscending
            Me.OrderAttributeString = attributeNames(Me.OrderAttributeName)
        End Sub
        ''' <summary> Constructor. Setname and Boolean are initilized. </summary>
        Public Sub New(ByVal orderAttributeName As Attribute)
            Me.OrderAttributeName = orderAttributeName
            Me.OrderAttributeAscending = True
            Me.OrderAttributeString = attributeNames(Me.OrderAttributeName)
        End Sub
        Public OrderAttributeName As Attribute
        Public OrderAttributeAscending As Boolean
        Public OrderAttributeString As String
    End Class

End Class
End Namespace
