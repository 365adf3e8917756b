Option Strict Off
Option Explicit On

Imports System.Data.Common
Imports Deklarit.Data
Imports Deklarit.Utils

Namespace MPBF.SQL
''' <summary>
''' Generated adapter class for table baseview
''' </summary>
<System.Diagnostics.CodeAnalysis.SuppressMessage("Microsoft.Naming", "CA1709")> _
Public Class dpGLSearchDataAdapter
    Implements System.Data.IDataAdapter, IdpGLSearchDataAdapter

    ''' <summary>
    ''' The data set that is filled with the fill methods of this class. 
    ''' </summary>
    Private dpGLSearchSet As dpGLSearchDataSet

    ''' <summary>
    ''' The transaction object used for all data access
    ''' </summary>
    Private daCurrentTransaction As IDbTransaction

    ' Order Management private global variables
    Private filterCondition As String
    Private filterString As String
    Private filterStringCond As String
    Private orderString As String
    Private reverseOrderString As String
    Private orderArray As ArrayList

    ' static Make sure each attribute have unique number
    Private Shared attributeNames() As String = New String() _
        {"TM1.[GLGUID]", _
        "TM1.[ClientGUID]", _
        "T2.[FirstName]", _
        "T2.[LastName]", _
        "TM1.[GLAmount]", _
        "TM1.[GLID]", _
        "TM1.[GLTransactionDateTime]", _
        "TM1.[GLTransactionTypeID]"}
    
	' Data Store for handling DataBase stuff
    Private dsDefault As DataStore
	
	' Optimization of Databasehandling
    Private resourceManager As System.Resources.ResourceManager
    Private resourceManagerTables As System.Resources.ResourceManager

    ' CDV global Database handle variables
    Private connDefault As Deklarit.Data.ReadWriteConnection

    Private cmGeneralLedgerSelect1 As Deklarit.Data.ReadWriteCommand
    Private GeneralLedgerSelect1 As IDataReader

    Private cmGeneralLedgerSelect2 As Deklarit.Data.ReadWriteCommand
    Private GeneralLedgerSelect2 As IDataReader

    ' CDV global variables	
    Private rowGeneralLedger As dpGLSearchDataSet.GeneralLedgerRow

    ''' <summary>
    ''' The AV fields hold the filter values of the current fill; executePrivate builds its WHERE
    ''' clause from them, not from its own arguments.
    ''' </summary>
    Private AV8GLTrans As Integer
    Private AV9GLID As Integer
    Private m_RecordCount As Integer
    Private m_GLID As Integer
    Private m_GLTransactionTypeID As Integer
    Private m_GLAmount As Decimal
    Private scmdbuf As String
    Private sWhereString As String
    Private m_WhereString As String
    Private sDynOrderString As String
    Private sDynRevOrderString As String
    Private sWhereSep As String
    Private m_GLTransactionDateTime As DateTime
    Private m__GLGUIDIsNull As Boolean
    Private m__ClientGUIDIsNull As Boolean
    Private m__FirstNameIsNull As Boolean
    Private m__LastNameIsNull As Boolean
    Private m__GLAmountIsNull As Boolean
    Private m__GLIDIsNull As Boolean
    Private m__GLTransactionDateTimeIsNull As Boolean
    Private m__GLTransactionTypeIDIsNull As Boolean
    Private m_FirstName As String
    Private m_LastName As String
    Private m_ClientLastFirstName As String
    Private m_ClientFirstLastName As String
    Private AV10GLGUID As Guid
    Private m_GLGUID As Guid
    Private m_ClientGUID As Guid
#Region "Constructors"
    ''' <summary>
    ''' Constructor, default.
    ''' </summary>
    ''' <remarks>
    ''' The default constructor, it instantiates the data adapter using the connection string and parameter values
    ''' from the module config.xml file.
    ''' </remarks>
    Public Sub New()
        MyBase.New()
        ' Optimization of Databasehandling added contructor for DBMS-handler, NB Done if used
        ' NB nedanstående làngd mÒtt gràns pÂ 152 tecken
        dsDefault = New DataStore(New Deklarit.Data.SqlServer2005Handler(), "System.Data.SqlClient", Configuration.ConnectionString, DeklaritTransaction.TransactionSlotName)

        ' Order has to exist before GetOrderString runs, because GetOrderString reads Order.Count
        ' and throws on Nothing.
        Init_order_Generalledger()
        orderString = GetOrderString(Order, True)
        reverseOrderString = GetOrderString(Order, False)

    End Sub
#End Region

#Region "TableAccess"

    ''' <summary>
    ''' Gets or sets the transaction objec to be used by the adapter. This property is public to
    ''' allow the user interface to pass Transaction objects between
    ''' the database and client tier. Note that to be able to persist state, this
    ''' transaction objects is not part of the serialized form for the adapter.
    ''' </summary>
    '''<remarks> This property is not part of the .NET framework specs</remarks>
    Public Property Transaction() As IDbTransaction Implements IdpGLSearchDataAdapter.Transaction
        Get
            Return daCurrentTransaction
        End Get
        Set(ByVal Value As IDbTransaction)
            daCurrentTransaction = Value
        End Set
    End Property

    ''' <summary>
    ''' The sort order attribute list. This property can be assigned a list of 
    ''' OrderAttributes that the adapter will order the result set by. 
    ''' </summary>
    Public Property Order() As ArrayList
        Get
            Return orderArray
        End Get
        Set(ByVal Value As ArrayList)
            orderArray = Value
        End Set
    End Property

    ''' <summary>
    ''' Compiles a orderstring from an order-attributes array.
    ''' </summary>
    ''' <remarks>
    ''' Method used for increased performance, so that the order string compilation
    ''' is only made for new orders. 
    ''' </remarks>
    Public Shared Function GetOrderString(ByVal ListOrder As ArrayList, ByVal AscendingOrder As Boolean) As String
        Dim attrFld As OrderAttribute
        Dim sOrdString As String = ""
        Dim sOrdStringSep As String = ""
        If ListOrder.Count > 0 Then
            sOrdStringSep = " ORDER BY "
        End If
        For Each attrFld In ListOrder
            ' An attribute gets no DESC when its own flag equals AscendingOrder, so passing False
            ' flips every direction. For GLID ascending then LastName descending, True gives "
            ' ORDER BY  TM1.[GLID],  T2.[LastName] DESC" and False gives " ORDER BY  TM1.[GLID]
            ' DESC,  T2.[LastName]". An empty list gives "", and a Nothing list throws on Count.
            If attrFld.OrderAttributeAscending = AscendingOrder Then
                sOrdString = sOrdString & sOrdStringSep & " " & attrFld.OrderAttributeString
            Else
                sOrdString = sOrdString & sOrdStringSep & " " & attrFld.OrderAttributeString & " DESC"
            End If
            sOrdStringSep = ", "
        Next
        Return sOrdString
    End Function

    ''' <summary>
    ''' IDataAdapter Implementation
    ''' </summary>
    ''' <remarks>Specifies what happens when a column is missing from a schema.
    ''' Currently this property is ignored.
    ''' </remarks>
    Property MissingMappingAction() As System.Data.MissingMappingAction Implements System.Data.IDataAdapter.MissingMappingAction
        Get
            Return System.Data.MissingMappingAction.Passthrough
        End Get
        Set(ByVal Value As System.Data.MissingMappingAction)
        End Set
    End Property

    ''' <summary>
    ''' IDataAdapter Implementation
    ''' </summary>
    ''' <remarks>Specifies what happens when a table is missing from a schema.
    ''' Currently this property is ignored.
    ''' </remarks>
    Property MissingSchemaAction() As System.Data.MissingSchemaAction Implements System.Data.IDataAdapter.MissingSchemaAction
        Get
            Return System.Data.MissingSchemaAction.Ignore
        End Get
        Set(ByVal Value As System.Data.MissingSchemaAction)
        End Set
    End Property

    ''' <summary>
    ''' IDataAdapter Implementation
    ''' </summary>
    ''' <remarks>Specifies the table mapping used by the fill method.
    ''' Currently this property is ignored.
    ''' </remarks>
    ReadOnly Property TableMappings() As System.Data.ITableMappingCollection Implements System.Data.IDataAdapter.TableMappings
        Get
            ' A new empty collection is returned on every get, so mappings added to it are not
            ' kept.
            Dim tmDataTableMapping As New DataTableMappingCollection
            Return tmDataTableMapping
        End Get
    End Property

    ''' <summary>
    ''' IDataAdapter Implementation
    ''' </summary>
    ''' <remarks>Fills a dataset with schema information.
    ''' </remarks>
    Public Overridable Function FillSchema(ByVal dataSet As DataSet, ByVal schemaType As SchemaType) As DataTable() Implements System.Data.IDataAdapter.FillSchema

        ' Return result table
        Dim ret(dataSet.Tables.Count - 1) As DataTable
        ' No query runs here; the tables already in the dataset are returned as they are.
        dataSet.Tables.CopyTo(ret, 0)
        Return ret
    End Function

    ''' <summary>
    ''' IDataAdapter Implementation
    ''' </summary>
    ''' <remarks>Currently not implemented.
    ''' </remarks>
    <System.Diagnostics.CodeAnalysis.SuppressMessage("Microsoft.Design", "CA1061:DoNotHideBaseClassMethods")> _
    Public Overridable Function Update(ByVal dataSet As DataSet) As Integer Implements System.Data.IDataAdapter.Update

        ' Not implemented
        Throw (New InvalidOperationException)
    End Function

    ' Prepared statements
    Private fillDataParameters As DbParameter()

    ''' <summary>
    ''' IDataAdapter Implementation
    ''' Array of parameters sent in to the data store.
    ''' </summary>
    ''' <remarks>
    ''' The parameters are filled after each SQL execution. Use this 
    ''' property if you want to extract parameter values from the data adapter.
    ''' </remarks>
    Public Overridable Function GetFillParameters() As IDataParameter() Implements System.Data.IDataAdapter.GetFillParameters
		' The array is created once and the same one is returned afterwards. Values a caller puts
		' on these parameters stay with the adapter and are read back by the Fill and FillPage
		' overloads that take only a dataset.
		if (fillDataParameters is nothing) then
			DIM dbDialect as DbProviderFactory = DbProviderFactories.GetFactory("System.Data.SqlClient")
			Dim param1 As DbParameter = dbDialect.CreateParameter()
			param1.ParameterName = "GLTransactionTypeID"
			param1.DbType = DbType.Int32

			Dim param2 As DbParameter = dbDialect.CreateParameter()
			param2.ParameterName = "GLID"
			param2.DbType = DbType.Int32

			Dim param3 As DbParameter = dbDialect.CreateParameter()
			param3.ParameterName = "GLGUID"
			param3.DbType = DbType.Guid

			fillDataParameters = New DbParameter() {param1, param2, param3}
		end if

		return fillDataParameters
    End Function

    ''' <summary>
    ''' Helper method used for setting parameter values
    ''' </summary>
    ''' <remarks>Use this method to avoid strings in your code (string are bad!)
    ''' end need for casts etc.
    ''' </remarks>
    Private Sub SetFillParameters(ByVal gLTransactionTypeID As Integer, ByVal gLID As Integer, ByVal gLGUID As Guid)
        ' executePrivate and GetInternalRecordCount read fillDataParameters, so this must run
        ' before either of them.
        If fillDataParameters Is Nothing Then
            GetFillParameters()
        End If
        fillDataParameters(0).Value = gLTransactionTypeID
        fillDataParameters(1).Value = gLID
        fillDataParameters(2).Value = gLGUID
    End Sub


    ''' <summary>
    ''' Reads data from underlying data store (i.e. a database).
    ''' </summary>
    ''' <param name="dataSet">An inistantiated typed dataset to load data into</param>
    ''' <param name="gLTransactionTypeID">The parameter value</param>
    ''' <param name="gLID">The parameter value</param>
    ''' <param name="gLGUID">The parameter value</param>
    ''' <returns>Returns the number of rows read.</returns>
    ''' <remarks>
    ''' Note that you can call most of the public load methods on the DataAdapter. 
    ''' <seealso cref="FillPage">FillPage method</seealso>
    ''' </remarks>
    Public Overridable Function Fill(ByVal dataSet As dpGLSearchDataSet, ByVal gLTransactionTypeID As Integer, ByVal gLID As Integer, ByVal gLGUID As Guid) As Integer Implements IdpGLSearchDataAdapter.Fill
        ' Initialize comes first: it clears the AV fields before they are set below, and it picks
        ' up the thread's transaction before the connection is requested with it.
        Initialize()
        Try
            connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
            dpGLSearchSet = dataSet
            SetFillParameters(gLTransactionTypeID, gLID, gLGUID)
            ' Copy paramvariables to class namespace variables
            AV8GLTrans = gLTransactionTypeID
            AV9GLID = gLID
            AV10GLGUID = gLGUID
            ' Code added for performance - Compilation of orderstring 
            orderString = GetOrderString(Order, True)
            reverseOrderString = GetOrderString(Order, False)
            ' startRow 0 with maxRows -1 loads every matching row.
            executePrivate(0, -1)
        Finally
            Cleanup()
        End Try
        Return 0
    End Function

    ''' <summary>
    ''' Reads data from underlying data store up to the specified number
    ''' of rows.
    ''' </summary>
    ''' <param name="dataSet">An inistantiated typed dataset to load data into</param>
    ''' <param name="gLTransactionTypeID">The parameter value</param>
    ''' <param name="gLID">The parameter value</param>
    ''' <param name="gLGUID">The parameter value</param>
    ''' <param name="startRow">The first row in the record set returned by the
    ''' command to copy into the DataSet, with the first row in the command result being row 0.</param>
    ''' <param name="maxRows">The maximum number of rows to return. Use -1
    ''' for read all rows.</param>
    ''' <returns>Returns the number of rows read.</returns>
    ''' <remarks>
    ''' Note that you can call the corresponding public load methods on the DataAdapter.
    ''' </remarks>
    Public Overridable Function FillPage(ByVal dataSet As dpGLSearchDataSet, ByVal gLTransactionTypeID As Integer, ByVal gLID As Integer, ByVal gLGUID As Guid, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IdpGLSearchDataAdapter.FillPage
        Initialize()
        Try
            connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
            dpGLSearchSet = dataSet
            SetFillParameters(gLTransactionTypeID, gLID, gLGUID)
            ' Copy paramvariables to class namespace variables
            AV8GLTrans = gLTransactionTypeID
            AV9GLID = gLID
            AV10GLGUID = gLGUID
            ' Code added for performance - Compilation of orderstring 
            orderString = GetOrderString(Order, True)
            reverseOrderString = GetOrderString(Order, False)
            executePrivate(startRow, maxRows)
        Finally
            Cleanup()
        End Try
        Return 0
    End Function

    ''' <summary>
    ''' Reads record count from underlying data store
    ''' </summary>
    Public Overridable Function GetRecordCount(ByVal gLTransactionTypeID As Integer, ByVal gLID As Integer, ByVal gLGUID As Guid) As Integer Implements IdpGLSearchDataAdapter.GetRecordCount
        Try
            ' SetFillParameters runs first because GetInternalRecordCount reads
            ' fillDataParameters. Initialize is not called here, so only a transaction already set
            ' on Transaction is used.
            SetFillParameters(gLTransactionTypeID, gLID, gLGUID)
            Return GetInternalRecordCount(gLTransactionTypeID, gLID, gLGUID)
        Finally
            Cleanup()
        End Try
    End Function
    ' Internal function - no cleanups
    Private Function GetInternalRecordCount(ByVal gLTransactionTypeID As Integer, ByVal gLID As Integer, ByVal gLGUID As Guid) As Integer
        connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
        scmdbuf = "SELECT COUNT(*) FROM ([GeneralLedger] T1 INNER JOIN [Client] T2 ON T2.[ClientGUID] = T1.[ClientGUID])"
        scmdbuf = scmdbuf & " WHERE (T1.[GLTransactionTypeID] = " & StringUtil.Str(gLTransactionTypeID, 5, 0) & ")"
        sWhereString = ""
        ' Same filter rules as executePrivate, with alias T1 instead of TM1: GLID 0 and an empty
        ' Guid add no condition, while the transaction type always does.
        If Not fillDataParameters(1).Value Is Nothing AndAlso gLID <> 0 Then
            sWhereString = sWhereString & " and (T1.[GLID] = " & StringUtil.Str(gLID, 5, 0) & ")"
        End If

        If Not fillDataParameters(2).Value Is Nothing Then
            Dim emptyguid As Guid = System.Guid.Empty
            If Not emptyguid.Equals(gLGUID) Then
                ' Guid.ToString gives the hyphenated form, which SQL Server reads as a
                ' uniqueidentifier literal inside the quotes.
                sWhereString = sWhereString & " and (T1.[GLGUID] = '" & gLGUID.ToString & "')"
            End If
        End If

        scmdbuf = scmdbuf & sWhereString
        cmGeneralLedgerSelect1 = connDefault.GetCommand(scmdbuf, False)
        cmGeneralLedgerSelect1.ErrorMask = cmGeneralLedgerSelect1.ErrorMask Or ErrorMask.RecordAlreadySaved
        GeneralLedgerSelect1 = cmGeneralLedgerSelect1.FetchData
        ' COUNT(*) returns one row; a null in it is taken as zero.
        If GeneralLedgerSelect1.IsDBNull(0) Then
            m_RecordCount = 0
        Else
            m_RecordCount = GeneralLedgerSelect1.GetInt32(0)
        End If
        GeneralLedgerSelect1.Close()
        Return m_RecordCount
    End Function

#Region "OverideWiththeStronglyTypedDataSetAsArgument"

    ''' <summary>
    ''' Reads data from underlying data store (i.e. a database).
    ''' </summary>
    ''' <param name="dataSet">An inistantiated typed dataset to load data into</param>
    ''' <returns>Returns the number of rows read.</returns>
    ''' <remarks>
    ''' Note that you can call most of the public load methods on the DataAdapter.
    ''' Most likely you will be using parameter based queries or any of the propertybased
    ''' load methods instead of calling this method directly.
    ''' </remarks>
    Public Overridable Function Fill(ByVal dataSet As DataSet) As Integer Implements System.Data.IDataAdapter.Fill, IdpGLSearchDataAdapter.Fill
        ' A DataSet of any other type is filled through a new dpGLSearchDataSet and merged.
        If dataSet Is Nothing Then
            Throw New ArgumentNullException("dataSet")
        End If
        dpGLSearchSet = TryCast(dataSet, dpGLSearchDataSet)
        If (Not dpGLSearchSet Is Nothing) Then
            Return Fill(dpGLSearchSet)
        Else
            dpGLSearchSet = New dpGLSearchDataSet
            Fill(dpGLSearchSet)
            dataSet.Merge(dpGLSearchSet)
            Return 0
        End If
    End Function

    ''' <summary>
    ''' Reads data from underlying data store up to the specified number
    ''' of rows.
    ''' </summary>
    ''' <param name="dataSet">An inistantiated typed dataset to load data into</param>
    ''' <param name="startRow">The first row in the record set returned by the
    ''' command to copy into the DataSet, with the first row in the command result being row 0.</param>
    ''' <param name="maxRows">The maximum number of rows to return. Use -1
    ''' for read all rows.</param>
    ''' <returns>Returns the number of rows read.</returns>
    '''<remarks>
    ''' Note that you can call the corresponding public load methods on the DataAdapter.
    ''' Most likely you will be using parameter based queries or any of the propertybased
    ''' load menthods instead of calling this method directly.
    ''' </remarks>
    Public Overridable Function FillPage(ByVal dataSet As DataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IdpGLSearchDataAdapter.FillPage
        dpGLSearchSet = TryCast(dataSet, dpGLSearchDataSet)
        If (Not dpGLSearchSet Is Nothing) Then
            Return FillPage(dpGLSearchSet, startRow, maxRows)
        Else
            dpGLSearchSet = New dpGLSearchDataSet
            FillPage(dpGLSearchSet, startRow, maxRows)
            dataSet.Merge(dpGLSearchSet)
            Return 0
        End If
    End Function

#End Region

#Region "ParameterBased"

    ''' <summary>
    ''' Reads data from underlying data store (i.e. a database).
    ''' </summary>
    ''' <param name="dataSet">An inistantiated typed dataset to load data into</param>
    ''' <returns>Returns the number of rows read.</returns>
    ''' <remarks>
    ''' Note that you can call most of the public load methods on the DataAdapter.
    ''' </remarks>
    Public Overridable Function Fill(ByVal dataSet As dpGLSearchDataSet) As Integer Implements IdpGLSearchDataAdapter.Fill
        ' Do the actual loading
        If Not fillDataParameters Is Nothing Then
            ' The stored values are parsed back from their strings, so each must hold one: an
            ' unset GLTransactionTypeID or GLID fails Integer.Parse, and the GLGUID text must be a
            ' form the Guid constructor accepts. Without any earlier parameterised call or
            ' GetFillParameters call the array is Nothing and ArgumentException is thrown.
            Fill(dataSet, Integer.Parse(fillDataParameters(0).Value.ToString), Integer.Parse(fillDataParameters(1).Value.ToString), New guid(fillDataParameters(2).Value.ToString))
        Else
            Throw New ArgumentException
        End If
        Return 0
    End Function

    ''' <summary>
    ''' Reads data from underlying data store up to the specified number
    ''' of rows.
    ''' </summary>
    ''' <param name="dataSet">An inistantiated typed dataset to load data into</param>
    ''' <param name="startRow">The first row in the record set returned by the
    ''' command to copy into the DataSet, with the first row in the command result being row 0.</param>
    ''' <param name="maxRows">The maximum number of rows to return. Use -1
    ''' for read all rows.</param>
    ''' <returns>Returns the number of rows read.</returns>
    ''' <remarks>
    ''' Note that you can call the corresponding public load methods on the DataAdapter.
    ''' </remarks>
    Public Overridable Function FillPage(ByVal dataSet As dpGLSearchDataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IdpGLSearchDataAdapter.FillPage
        ' Do the actual loading
        If Not fillDataParameters Is Nothing Then
            ' Same rules as Fill: the stored parameter values must be set and parseable, and a
            ' missing array throws ArgumentException.
            FillPage(dataSet, Integer.Parse(fillDataParameters(0).Value.ToString), Integer.Parse(fillDataParameters(1).Value.ToString), New guid(fillDataParameters(2).Value.ToString), startRow, maxRows)
        Else
            Throw New ArgumentException
        End If
        Return 0
    End Function

#End Region

#End Region

#Region "executePrivate"
    ''' <summary>
    ''' Method to execute the stored procedure and load a dataset
    ''' </summary>
    ''' <param name="startRow">Start row for first record to be returned</param>
    ''' <param name="maxRows">Max rows to be returned</param>
    Public Sub executePrivate(ByVal startRow As Integer, ByVal maxRows As Integer)

        ' fillDataParameters must already exist, which SetFillParameters ensures in Fill and
        ' FillPage; calling this public method before either of them throws NullReferenceException
        ' at the filter checks below.
        m_WhereString = ""
        ' Local variables
        m_WhereString = m_WhereString & " WHERE (TM1.[GLTransactionTypeID] = " & StringUtil.Str(AV8GLTrans, 5, 0) & ")"
        sWhereString = ""
        ' A GLID of 0 adds no GLID condition and an empty Guid adds no GLGUID condition. The
        ' transaction type is always filtered, so 0 matches only entries of type 0.
        ' GetInternalRecordCount builds the same conditions, and the two must stay in step for
        ' counts to match the filled rows.
        If Not fillDataParameters(1).Value Is Nothing AndAlso AV9GLID <> 0 Then
            sWhereString = sWhereString & " and (TM1.[GLID] = " & StringUtil.Str(AV9GLID, 5, 0) & ")"
        End If
        If Not fillDataParameters(2).Value Is Nothing Then
            Dim emptyguid As Guid = System.Guid.Empty
            If Not emptyguid.Equals(AV10GLGUID) Then
                sWhereString = sWhereString & " and (TM1.[GLGUID] = '" & AV10GLGUID.ToString & "')"
            End If
        End If
        m_WhereString = m_WhereString & sWhereString

        sDynOrderString = ""
        sDynRevOrderString = ""

        If orderString.TrimEnd(" ") <> "".TrimEnd(" ") Then
            sDynOrderString = sDynOrderString & orderString
            sDynRevOrderString = sDynRevOrderString & reverseOrderString
        End If
        ' Announce the where clause string with a separator the first time.
        sWhereSep = ""
        If m_WhereString.TrimEnd(" ") <> "".TrimEnd(" ") Then
            sWhereSep = " AND "
        Else
            sWhereSep = " WHERE "
        End If
        ' SQL Statement
        If maxRows >= 0 Then
            ' The first page uses TOP instead of ROW_NUMBER, with the same GLGUID fallback order
            ' so it lines up with the later pages. A maxRows of 0 gives TOP 0 and an empty result.
            If startRow = 0 Then
                ' This will select top in descending order to use the setfields statement that
                ' always is in ascending order
                scmdbuf = "SELECT TOP " & maxRows.tostring & "  TM1.[GLGUID], TM1.[ClientGUID], T2.[FirstName], T2.[LastName], TM1.[GLAmount], TM1.[GLID], TM1.[GLTransactionDateTime], TM1.[GLTransactionTypeID] " & " FROM ([GeneralLedger] TM1 INNER JOIN [Client] T2 ON T2.[ClientGUID] = TM1.[ClientGUID])" & m_WhereString & Iif(sDynOrderString.Length = 0, " ORDER BY TM1.[GLGUID] ", sDynOrderString)

            Else
                ' Pages after the first are cut with ROW_NUMBER, which needs an ORDER BY inside
                ' OVER, so the GLGUID order stands in when no Order is set. Rows startRow+1 to
                ' startRow+maxRows are kept; for example startRow 20 and maxRows 10 keep
                ' DK_PAGENUM 21 to 30. The sum is checked Integer arithmetic and throws
                ' OverflowException past Integer.MaxValue.
                scmdbuf = " SELECT * FROM ( " & _
                          "SELECT  TM1.[GLGUID], TM1.[ClientGUID], T2.[FirstName], T2.[LastName], TM1.[GLAmount], TM1.[GLID], TM1.[GLTransactionDateTime], TM1.[GLTransactionTypeID], ROW_NUMBER() OVER  ( " & _
                          Iif(sDynOrderString.Length = 0, " ORDER BY TM1.[GLGUID] ", sDynOrderString) & _
                          " ) AS DK_PAGENUM " & _
                          "  FROM ([GeneralLedger] TM1 INNER JOIN [Client] T2 ON T2.[ClientGUID] = TM1.[ClientGUID]) " & m_WhereString & " ) AS DK_PAGE " & _
                          "WHERE DK_PAGENUM BETWEEN " & _
                          (startRow + 1).ToString & " AND " & (startRow + maxRows).ToString
            End If
        Else
            ' A negative maxRows, such as -1, reads every matching row. No default order is added
            ' here, so without an Order the row order is left to the database.
            scmdbuf = "SELECT TM1.[GLGUID], TM1.[ClientGUID], T2.[FirstName], T2.[LastName], TM1.[GLAmount], TM1.[GLID], TM1.[GLTransactionDateTime], TM1.[GLTransactionTypeID] FROM ([GeneralLedger] TM1 INNER JOIN [Client] T2 ON T2.[ClientGUID] = TM1.[ClientGUID])" & m_WhereString & sDynOrderString
        End If
        cmGeneralLedgerSelect2 = connDefault.GetCommand(scmdbuf, False)
        cmGeneralLedgerSelect2.ErrorMask = cmGeneralLedgerSelect2.ErrorMask Or ErrorMask.RecordAlreadySaved
        GeneralLedgerSelect2 = cmGeneralLedgerSelect2.FetchData

        ' Set sdt data
        Dim counter As Integer = 0
        ' counter starts at 0 and only grows, so a negative maxRows never ends the loop early;
        ' otherwise at most maxRows rows are loaded even if the query returns more.
        While cmGeneralLedgerSelect2.HasMoreRows AndAlso Not (counter = maxRows)
            ' Ordinals 0 to 7 follow the select lists above column by column; the paged query adds
            ' DK_PAGENUM as a ninth column, which is never read. A change to a select list needs
            ' the same change here.
            m_GLGUID = dsDefault.Db.GetGuidNE(GeneralLedgerSelect2, 0, m__GLGUIDIsNull)
            m_ClientGUID = dsDefault.Db.GetGuidNE(GeneralLedgerSelect2, 1, m__ClientGUIDIsNull)
            ' Trailing blanks are removed from the names before they are stored or combined.
            m_FirstName = dsDefault.Db.GetString(GeneralLedgerSelect2, 2, m__FirstNameIsNull).TrimEnd(" ")
            m_LastName = dsDefault.Db.GetString(GeneralLedgerSelect2, 3, m__LastNameIsNull).TrimEnd(" ")
            m_GLAmount = dsDefault.Db.GetDecimal(GeneralLedgerSelect2, 4, m__GLAmountIsNull)
            m_GLID = dsDefault.Db.GetInt32(GeneralLedgerSelect2, 5, m__GLIDIsNull)
            m_GLTransactionDateTime = dsDefault.Db.GetDateTimeNE(GeneralLedgerSelect2, 6, m__GLTransactionDateTimeIsNull)
            m_GLTransactionTypeID = dsDefault.Db.GetInt32NE(GeneralLedgerSelect2, 7, m__GLTransactionTypeIDIsNull)

            ' Set result variables
            m_FirstName = dsDefault.Db.GetString(GeneralLedgerSelect2, 2, m__FirstNameIsNull).TrimEnd(" ")
            m_LastName = dsDefault.Db.GetString(GeneralLedgerSelect2, 3, m__LastNameIsNull).TrimEnd(" ")
            ' The combined names take the forms "Last, First" and "First Last" when both parts are
            ' non-null, and are empty otherwise.
            If (Not m__LastNameIsNull AndAlso Not m__FirstNameIsNull) Then
                m_ClientLastFirstName = m_LastName & ", " & m_FirstName
            Else
                m_ClientLastFirstName = ""
            End If
            If (Not m__FirstNameIsNull AndAlso Not m__LastNameIsNull) Then
                m_ClientFirstLastName = m_FirstName & " " & m_LastName
            Else
                m_ClientFirstLastName = ""
            End If


            rowGeneralLedger = dpGLSearchSet.GeneralLedger.NewGeneralLedgerRow
            ' The IsNull flags are set ByRef by the reads above; a null column is written as
            ' DBNull.Value instead of the placeholder value the read returns.
            rowGeneralLedger("GLGUID") = IIf(m__GLGUIDIsNull, DBNull.Value, m_GLGUID)
            rowGeneralLedger("ClientGUID") = IIf(m__ClientGUIDIsNull, DBNull.Value, m_ClientGUID)
            rowGeneralLedger("FirstName") = IIf(m__FirstNameIsNull, DBNull.Value, m_FirstName)
            rowGeneralLedger("LastName") = IIf(m__LastNameIsNull, DBNull.Value, m_LastName)
            rowGeneralLedger.ClientFirstLastName = m_ClientFirstLastName
            rowGeneralLedger.ClientLastFirstName = m_ClientLastFirstName
            rowGeneralLedger("GLAmount") = IIf(m__GLAmountIsNull, DBNull.Value, m_GLAmount)
            rowGeneralLedger("GLID") = IIf(m__GLIDIsNull, DBNull.Value, m_GLID)
            rowGeneralLedger("GLTransactionDateTime") = IIf(m__GLTransactionDateTimeIsNull, DBNull.Value, m_GLTransactionDateTime)
            rowGeneralLedger("GLTransactionTypeID") = IIf(m__GLTransactionTypeIDIsNull, DBNull.Value, m_GLTransactionTypeID)
            AddRowGeneralledger()
            counter += 1
            cmGeneralLedgerSelect2.HasMoreRows = GeneralLedgerSelect2.Read
        End While
        GeneralLedgerSelect2.Close()
        Cleanup()
    End Sub
#End Region

#Region "Cleanup"

    ''' <summary>
    ''' Internal resource clean up
    ''' </summary>
    Protected Sub Cleanup()
        dsDefault.Dispose()
    End Sub
#End Region

#Region "Addrows"
    Private Sub AddRowGeneralledger()
        dpGLSearchSet.GeneralLedger.AddGeneralLedgerRow(rowGeneralLedger)
        ' AcceptChanges marks each loaded row Unchanged, so freshly read rows are not held as
        ' pending inserts in the dataset.
        rowGeneralLedger.AcceptChanges()
    End Sub
#End Region

#Region "Setup Order structure"

    Private Sub Init_order_Generalledger()
        Order = New ArrayList
    End Sub
#End Region

#Region "Shared"

    ''' <summary>
    ''' Static method that maps an attribute enum to a database column name.
    ''' </summary>
    ''' <param name="attribute">The <see cref="Attribute">Attribute Enum</see>.</param>
    ''' <returns>The database column name.</returns>
    Public Shared Function GetAttributeName(ByVal attribute As Attribute) As String
        ' The enum value is used directly as an index, so each Attribute value must equal the
        ' position of its column in attributeNames; a value outside 0 to 7 throws
        ' IndexOutOfRangeException.
        Return attributeNames(attribute)
    End Function

    ''' <summary>
    ''' OrderAttribute is used to define the sort order for a data adapter.
    ''' </summary>
    ''' <remarks>
    ''' Add the OrderAttribute objects to the Order property in the data adapter. If you want
    ''' a reverse sort order, add the OrderAttribute.Descending instance
    ''' to the Order property.
    ''' </remarks>
    Public class OrderAttribute
        ''' <summary>
        ''' Default constructor.
        ''' </summary>
        public Sub New(ByVal attributeName As Attribute, ByVal ascendingOrder As Boolean)
            Me.OrderAttributeName = attributeName
            Me.OrderAttributeAscending = ascendingOrder
            ' The column text is fixed when the OrderAttribute is made; changing
            ' OrderAttributeName later leaves OrderAttributeString as it was.
            Me.OrderAttributeString = dpGLSearchDataAdapter.attributeNames(Me.OrderAttributeName)
        end sub
        public Sub New(ByVal attributeName As Attribute)
            Me.OrderAttributeName = attributeName
            Me.OrderAttributeAscending = True
            Me.OrderAttributeString = dpGLSearchDataAdapter.attributeNames(Me.OrderAttributeName)
        end sub

        ''' <summary>
        ''' The column name.
        ''' </summary>
        ''' <remarks>
        ''' The column name is unqualified, it does not specify database or owner.
        ''' </remarks>
        Public OrderAttributeName As Attribute

        ''' <summary>
        ''' If true, ascending order is used, otherwise, descending order.
        ''' </summary>
        Public OrderAttributeAscending As Boolean

        ''' <summary>
        ''' Gets the ordrestring for the OrderAttribute object.
        ''' </summary>
        Public OrderAttributeString As String
    End Class

    ''' <summary>
    ''' The columns available in the dataadapter.
    ''' </summary>
    ''' <remarks>
    ''' Make sure to always assign a unique number for each enum value.
    ''' </remarks>
    Public Enum Attribute
        ''' <summary>
        ''' These values index attributeNames and OrderAttribute's column lookup; keep them equal to
        ''' that array's order.
        ''' </summary>
        GLGUID = 0
        ClientGUID = 1
        FirstName = 2
        LastName = 3
        GLAmount = 4
        GLID = 5
        GLTransactionDateTime = 6
        GLTransactionTypeID = 7
    End Enum
#End Region

#Region "Initialize"

    ''' <summary>
    ''' Initialize variables
    ''' </summary>
    Private Sub Initialize()
        ' resource managers

        resourceManager = Deklarit.Utils.ResourceManager.Instance
        resourceManagerTables = New System.Resources.ResourceManager("Tables", System.Reflection.Assembly.GetExecutingAssembly)

        ' Global variables
        AV8GLTrans = 0
        AV9GLID = 0
        AV10GLGUID = System.Guid.Empty
        scmdbuf = ""
        sWhereString = ""
        m_RecordCount = 0
        m_WhereString = ""
        sDynOrderString = ""
        sDynRevOrderString = ""
        sWhereSep = ""
        m__GLGUIDIsNull = False
        m_GLGUID = System.Guid.Empty
        m__ClientGUIDIsNull = False
        m_ClientGUID = System.Guid.Empty
        m__FirstNameIsNull = False
        m_FirstName = ""
        m__LastNameIsNull = False
        m_LastName = ""
        m__GLAmountIsNull = False
        m_GLAmount = 0
        m__GLIDIsNull = False
        m_GLID = 0
        m__GLTransactionDateTimeIsNull = False
        m_GLTransactionDateTime = Nothing
        m__GLTransactionTypeIDIsNull = False
        m_GLTransactionTypeID = 0
        m_ClientLastFirstName = ""
        m_ClientFirstLastName = ""
        ' Assign the Transaction object assigned to the thread, if any
        If Transaction Is Nothing Then
            ' The transaction in the named thread slot is used only when none was set through the
            ' Transaction property; an explicitly set one wins.
            Transaction = CType(System.Threading.Thread.GetData(System.Threading.Thread.GetNamedDataSlot(DeklaritTransaction.TransactionSlotName)), System.Data.IDbTransaction)
        End If
    End Sub
#End Region

End Class 'dpGLSearchDataAdapter

End Namespace
