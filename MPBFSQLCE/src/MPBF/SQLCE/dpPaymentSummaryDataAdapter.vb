' Reads GeneralLedger rows whose GLTransactionTypeID is 1 into a GeneralLedgerDataSet, optionally
' narrowed to a transaction date range and to banked or unbanked payments. Every public Fill and
' FillPage overload ends in the five-argument typed Fill or the seven-argument FillPage. That call
' stores the four filter values in fillDataParameters, copies them into the AV fields, rebuilds
' the ORDER BY text from Order, and then calls executePrivate. executePrivate builds the SELECT
' text, skips startRow rows and copies up to maxRows rows into the table. GetRecordCount runs a
' COUNT(*) with the same WHERE rules, and the parameterless overloads replay the filter values
' left by an earlier call.
Imports System.Data.SqlServerCe
Imports Deklarit.Data
Imports Deklarit.Utils
Imports System.Resources
Imports System.ComponentModel
Imports System.Data.Common
Imports System.Threading

Namespace MPBF.SQLCE

''' <summary>
''' Read-only adapter: rows can be filled, paged or counted, but Update always throws.
''' </summary>
Public Class dpPaymentSummaryDataAdapter
	Implements IDataAdapter
	Implements IdpPaymentSummaryDataAdapter

	''' <summary>
	''' Typed dataset that executePrivate adds rows to; each Fill or FillPage call assigns it before
	''' the query runs.
	''' </summary>
	Private dpPaymentSummarySet As GeneralLedgerDataSet
	Private daCurrentTransaction As IDbTransaction
	Private filterCondition As String
	Private filterString As String
	Private filterStringCond As String
	Private orderString As String
	Private reverseOrderString As String
	''' <summary>
	''' List of OrderAttribute items; GetOrderString turns it into ORDER BY text, so changes must be
	''' made before Fill is called.
	''' </summary>
	Private orderArray As ArrayList
	''' <summary>
	''' Holds the four filter parameters in the fixed order StartDate, EndDate, BankedPayments,
	''' AllPayments. The literal indices 0 to 3 used throughout the class depend on that order.
	''' </summary>
	Private fillDataParameters As SqlCeParameter()
	Private rowGeneralLedger As GeneralLedgerDataSet.GeneralLedgerRow
	''' <summary>
	''' Result of the most recent GetRecordCount query.
	''' </summary>
	Private m_RecordCount As Integer
	''' <summary>
	''' This field and the m_ fields below form a one-row buffer that executePrivate reuses for each
	''' row read; the IsNull flags record which columns came back as NULL.
	''' </summary>
	Private m_GLEntryCreatedBy As Integer
	Private m_GLID As Integer
	Private m_GLLocationID As Integer
	Private m_GLTransactionTypeID As Integer
	Private m_GLAmount As Decimal
	Private scmdbuf As String
	Private sWhereString As String
	Private dktmp_char2 As String
	Private dktmp_char1 As String
	''' <summary>
	''' Copies of the Fill arguments, with milliseconds removed from the dates; executePrivate
	''' builds its WHERE clause from these.
	''' </summary>
	Private AV8StartDa As System.DateTime
	Private AV9EndDate As System.DateTime
	Private m_GLTransactionDateTime As System.DateTime
	Private m_GLPaymentBankedDate As System.DateTime
	Private AV10Banked As Boolean
	Private AV11AllPay As Boolean
	Private m__GLGUIDIsNull As Boolean
	Private m__ClientGUIDIsNull As Boolean
	Private m__GLAmountIsNull As Boolean
	Private m__GLTransactionDateTimeIsNull As Boolean
	Private m__GLEntryCreatedByIsNull As Boolean
	Private m__GLPaymentTypeGUIDIsNull As Boolean
	Private m__GLTransactionNotesIsNull As Boolean
	Private m__GLIDIsNull As Boolean
	Private m__GLLocationIDIsNull As Boolean
	Private m__GLPaymentBankedIsNull As Boolean
	Private m_GLPaymentBanked As Boolean
	Private m__GLPaymentBankedDateIsNull As Boolean
	Private m__GLTransactionTypeIDIsNull As Boolean
	Private m_GLTransactionNotes As String
	Private m_GLGUID As System.Guid
	Private m_ClientGUID As System.Guid
	Private m_GLPaymentTypeGUID As System.Guid
	''' <summary>
	''' Created once in the constructor; Cleanup disposes it after each fill or count.
	''' </summary>
	Private dsDefault As DataStore
	Private resourceManager As System.Resources.ResourceManager
	Private resourceManagerTables As System.Resources.ResourceManager
	Private connDefault As ReadWriteConnection
	Private cmGeneralLedgerSelect1 As ReadWriteCommand
	Private GeneralLedgerSelect1 As IDataReader
	Private cmGeneralLedgerSelect2 As ReadWriteCommand
	Private GeneralLedgerSelect2 As IDataReader

	''' <summary>
	''' Indexed by the Attribute enum values, and in the same order as the columns of the SELECT in
	''' executePrivate.
	''' </summary>
	Private Shared attributeNames As String() = {"[GLGUID]", "[ClientGUID]", "[GLAmount]", "[GLTransactionDateTime]", "[GLEntryCreatedBy]", "[GLPaymentTypeGUID]", "[GLTransactionNotes]", "[GLID]", "[GLLocationID]", "[GLPaymentBanked]", "[GLPaymentBankedDate]", "[GLTransactionTypeID]"}

	''' <summary>
	''' Init_order_Generalledger runs first so that Order is an empty list; both order strings
	''' therefore start out empty.
	''' </summary>
	Public Sub New()
		dsDefault = New DataStore(New SqlCeHandler(), Configuration.ConnectionString, DeklaritTransaction.TransactionSlotName)
		Init_order_Generalledger()
		orderString = GetOrderString(Order, True)
		reverseOrderString = GetOrderString(Order, False)
	End Sub

	''' <summary>
	''' If this is left as Nothing, Initialize takes the transaction stored in the thread's named
	''' data slot.
	''' </summary>
	Public Property Transaction() As IDbTransaction
		Get
			Return daCurrentTransaction
		End Get
		Set(ByVal Value As IDbTransaction)
			daCurrentTransaction = Value
		End Set
	End Property

#Region "Overrideable class methods"

	''' <summary>
	''' One sort key for Order; OrderAttributeString holds the bracketed column name looked up from
	''' attributeNames.
	''' </summary>
	Public Class OrderAttribute
		Public OrderAttributeName As dpPaymentSummaryDataAdapter.Attribute
		Public OrderAttributeAscending As Boolean
		Public OrderAttributeString As String

		Public Sub New(ByVal orderAttributeName As dpPaymentSummaryDataAdapter.Attribute, _
		                    ByVal orderAttributeAscending As Boolean)

		    Me.OrderAttributeName = orderAttributeName
		    Me.OrderAttributeAscending = orderAttributeAscending
		    ' The enum value is used directly as an array index, so a value outside 0 to 11 throws
		    ' here.
		    Me.OrderAttributeString = attributeNames(Me.OrderAttributeName)

		End Sub

		''' <summary>
		''' Sorts ascending by default.
		''' </summary>
		Public Sub New(ByVal orderAttributeName As dpPaymentSummaryDataAdapter.Attribute)

		    Me.OrderAttributeName = orderAttributeName
		    Me.OrderAttributeAscending = True
		    Me.OrderAttributeString = attributeNames(Me.OrderAttributeName)

		End Sub
	End Class

	Public Property Order() As ArrayList Implements IdpPaymentSummaryDataAdapter.Order
		Get
		    Return orderArray
		End Get
		Set(ByVal newOrderArray As ArrayList)
		    orderArray = newOrderArray
		End Set
	End Property

	''' <summary>
	''' Builds ORDER BY text, or returns "" for an empty list. For example, Order = [GLAmount asc,
	''' GLID desc] with AscendingOrder True gives " ORDER BY  [GLAmount],  [GLID] DESC". With False,
	''' every direction flips: " ORDER BY  [GLAmount] DESC,  [GLID]".
	''' </summary>
	Public Overloads Shared Function GetOrderString(ByVal ListOrder As ArrayList, ByVal AscendingOrder As Boolean) As String
	    Dim tmpOrderAttribute As OrderAttribute
	    Dim orderBuffer As String = ""
	    Dim tmpSeparator As String = ""
	    If ListOrder.Count > 0 Then
	        tmpSeparator = " ORDER BY "
	    End If
	    For Each tmpOrderAttribute In ListOrder
	        ' A key is written without DESC only when its own direction matches the requested
	        ' direction.
	        If tmpOrderAttribute.OrderAttributeAscending = AscendingOrder Then
	            orderBuffer = orderBuffer + tmpSeparator + " " + _
                    tmpOrderAttribute.OrderAttributeString
	        Else
	            orderBuffer = orderBuffer + tmpSeparator + " " + _
                    tmpOrderAttribute.OrderAttributeString + _
                    " DESC"
	        End If
	        ' Only the first key gets the ORDER BY prefix; every later key gets a comma.
	        tmpSeparator = ", "
	    Next
	    Return orderBuffer
	End Function

#End Region

#Region "System.Data.IDataAdapter implementation"

    ''' <summary>
    ''' The getter always returns Passthrough; assigned values are discarded.
    ''' </summary>
    Public Property MissingMappingAction() As System.Data.MissingMappingAction Implements System.Data.IDataAdapter.MissingMappingAction
        Get
            Return System.Data.MissingMappingAction.Passthrough
        End Get
        Set(ByVal Value As System.Data.MissingMappingAction)

        End Set
    End Property

    ''' <summary>
    ''' The getter always returns Ignore; assigned values are discarded.
    ''' </summary>
    Public Property MissingSchemaAction() As System.Data.MissingSchemaAction Implements System.Data.IDataAdapter.MissingSchemaAction
        Get
            Return System.Data.MissingSchemaAction.Ignore
        End Get
        Set(ByVal Value As System.Data.MissingSchemaAction)

        End Set
    End Property

    ''' <summary>
    ''' Returns a new, empty collection on each access, so mappings added to it are not kept.
    ''' </summary>
    Public ReadOnly Property TableMappings() As ITableMappingCollection Implements System.Data.IDataAdapter.TableMappings
        Get
            Return New DataTableMappingCollection
        End Get
    End Property

    ''' <summary>
    ''' Adds nothing to the dataset; it only returns an array of the tables the dataset already
    ''' contains.
    ''' </summary>
    Public Overridable Function FillSchema(ByVal dataSet As DataSet, ByVal schemaType As System.Data.SchemaType) As DataTable() Implements System.Data.IDataAdapter.FillSchema
		Dim tmpTable(dataSet.Tables.Count - 1) As DataTable
	    dataSet.Tables.CopyTo(tmpTable, 0)
	    Return tmpTable
    End Function

    ''' <summary>
    ''' This adapter only reads, so any update attempt raises InvalidOperationException.
    ''' </summary>
    Public Overridable Function Update(ByVal dataSet As DataSet) As Integer Implements System.Data.IDataAdapter.Update
		Throw New InvalidOperationException
    End Function

#End Region

#Region "More System.Data.IDataAdapter functions"

    ''' <summary>
    ''' Creates the parameter array on the first call and returns the same array on every later
    ''' call. The caller can therefore set values on it that the parameterless Fill overloads will
    ''' later read.
    ''' </summary>
    Public Overridable Function GetFillParameters() As IDataParameter() Implements System.Data.IDataAdapter.GetFillParameters
        If fillDataParameters Is Nothing Then
        Dim paramStartDate As SqlCeParameter
        paramStartDate = New SqlCeParameter( _
"StartDate", SqlDbType.DateTime)
        Dim paramEndDate As SqlCeParameter
        paramEndDate = New SqlCeParameter( _
"EndDate", SqlDbType.DateTime)
         Dim paramBankedPayments As SqlCeParameter
         paramBankedPayments = New SqlCeParameter( _
 "BankedPayments", SqlDbType.Bit)
        Dim paramAllPayments As SqlCeParameter
        paramAllPayments = New SqlCeParameter( _
 "AllPayments", SqlDbType.Bit)
            ' The position of each parameter in this array is the index SetFillParameters and the
            ' parameterless overloads rely on.
            fillDataParameters = New SqlCeParameter() {paramStartDate, _
        paramEndDate, _
        paramBankedPayments, _
        paramAllPayments}

        End If
        Return CType(fillDataParameters, IDataParameter())
    End Function

    ''' <summary>
    ''' Records the current filter values so that a later Fill(dataSet) or FillPage(dataSet, ...)
    ''' can repeat the same query.
    ''' </summary>
    Private Sub SetFillParameters(ByVal startDate As System.DateTime, _
 ByVal endDate As System.DateTime, _
 ByVal bankedPayments As Boolean, _
 ByVal allPayments As Boolean)
    	If fillDataParameters Is Nothing Then
        	GetFillParameters()
    	End If
    	fillDataParameters(0).Value = startDate
    	fillDataParameters(1).Value = endDate
    	fillDataParameters(2).Value = bankedPayments
    	fillDataParameters(3).Value = allPayments
	End Sub

    ''' <summary>
    ''' Fills every matching row. Passing maxRows -1 to executePrivate means no limit, because the
    ''' row counter starts at 0 and only goes up, so it never equals -1. Always returns 0, not the
    ''' number of rows.
    ''' </summary>
    Public Overridable Overloads Function Fill( _
ByVal dataSet As GeneralLedgerDataSet, _
ByVal startDate As System.DateTime, _
ByVal endDate As System.DateTime, _
ByVal bankedPayments As Boolean, _
        ByVal allPayments As Boolean _
  ) As Integer Implements IdpPaymentSummaryDataAdapter.Fill
    	' Must run before the connection is requested, because it resets the row buffer and may
    	' pick up a transaction from the thread's data slot.
    	Initialize()
        Try
        connDefault = _
	dsDefault.GetReadWriteConnection(daCurrentTransaction)
        dpPaymentSummarySet = dataSet
        SetFillParameters(startDate, endDate, bankedPayments, allPayments)
        ' Dropping milliseconds means a bound such as 10:15:30.750 compares as 10:15:30 in the SQL
        ' text.
        AV8StartDa = DateTimeUtil.ResetMilliseconds(startDate)
        AV9EndDate = DateTimeUtil.ResetMilliseconds(endDate)
        AV10Banked = bankedPayments
        AV11AllPay = allPayments
        ' Recomputed on each call, so changes made to Order after construction take effect.
        orderString = GetOrderString(Order, True)
        reverseOrderString = GetOrderString(Order, False)
        executePrivate( _
0, -1 _
)
        Finally
            Cleanup()
        End Try
        Return 0
    End Function

    ''' <summary>
    ''' Same as Fill, except that the first startRow rows are skipped and at most maxRows rows are
    ''' added.
    ''' </summary>
    Public Overridable Overloads Function FillPage( _
ByVal dataSet As GeneralLedgerDataSet, _
ByVal startDate As System.DateTime, _
ByVal endDate As System.DateTime, _
ByVal bankedPayments As Boolean, _
        ByVal allPayments As Boolean, _
       ByVal startRow As Integer, _
       ByVal maxRows As Integer _
     ) As Integer Implements IdpPaymentSummaryDataAdapter.FillPage
    	Initialize()
        Try
	    connDefault = _
	dsDefault.GetReadWriteConnection(daCurrentTransaction)
        dpPaymentSummarySet = dataSet
        SetFillParameters(startDate, endDate, bankedPayments, allPayments)
        AV8StartDa = DateTimeUtil.ResetMilliseconds(startDate)
        AV9EndDate = DateTimeUtil.ResetMilliseconds(endDate)
        AV10Banked = bankedPayments
        AV11AllPay = allPayments
        orderString = GetOrderString(Order, True)
        reverseOrderString = GetOrderString(Order, False)
        executePrivate( _
startRow, maxRows _
)
        Finally
            Cleanup()
        End Try
        Return 0
    End Function

    ''' <summary>
    ''' Does not call Initialize, so it uses whatever Transaction is currently set.
    ''' </summary>
    Public Overridable Function GetRecordCount( _
ByVal startDate As System.DateTime, _
ByVal endDate As System.DateTime, _
ByVal bankedPayments As Boolean, _
        ByVal allPayments As Boolean _
  ) As Integer Implements IdpPaymentSummaryDataAdapter.GetRecordCount
		Try
    		SetFillParameters(startDate, endDate, bankedPayments, allPayments)
        	Return GetInternalRecordCount(startDate, endDate, bankedPayments, _
            	allPayments)
        Finally
        	Cleanup()
        End Try
    End Function

	''' <summary>
	''' Builds its WHERE clause from the arguments, not from the AV fields, so it does not depend on
	''' an earlier Fill.
	''' </summary>
	Private Function GetInternalRecordCount( _
ByVal startDate As System.DateTime, _
ByVal endDate As System.DateTime, _
ByVal bankedPayments As Boolean, _
        ByVal allPayments As Boolean _
  ) As Integer
	    connDefault = _
        	dsDefault.GetReadWriteConnection(daCurrentTransaction)
		scmdbuf = "SELECT COUNT(*) FROM [GeneralLedger]"
    	scmdbuf = _
scmdbuf & " WHERE ([GLTransactionTypeID] = 1)"
	    sWhereString = ""
        ' The date range is applied only when both parameter values are set and neither date
        ' equals Nothing (DateTime's default). If either date is left at its default, rows of
        ' every date are counted.
        If Not fillDataParameters(0).Value Is Nothing AndAlso _
        	startDate <> Nothing AndAlso _
        	Not fillDataParameters(1).Value Is Nothing AndAlso _
            endDate <> Nothing Then
        	' Each date is written into the SQL text as a quoted literal. A date on or before
        	' 1753-01-01 is replaced by a CONVERT of '17530101' with style 112.
        	sWhereString = _
sWhereString & " and ([GLTransactionDateTime] >= " & IIf( startDate > DateTimeUtil.YMDToD(1753, 1, 1), "'" & DateTimeUtil.TToC(startDate, 10, 8, 0, 0) & "'", "convert( " & "DATETIME" & ", " & "'17530101'" & ", 112 )" ) & " and [GLTransactionDateTime] <= " & IIf( endDate > DateTimeUtil.YMDToD(1753, 1, 1), "'" & DateTimeUtil.TToC(endDate, 10, 8, 0, 0) & "'", "convert( " & "DATETIME" & ", " & "'17530101'" & ", 112 )" ) & ")"
        End If
        ' When allPayments is True, the banked flag is ignored. Otherwise bankedPayments True adds
        ' "[GLPaymentBanked] = 1" and False adds "= 0".
        If Not allPayments Then
        	sWhereString = _
sWhereString & " and ([GLPaymentBanked] = " & IIf( bankedPayments, "1", "0" ) & ")"
        End If
    	scmdbuf = scmdbuf & sWhereString
        cmGeneralLedgerSelect1 = connDefault.GetNewCommand(scmdbuf, False)
        ' Adds DataNotFoundOK to the command's error mask before fetching, so that data-not-found
        ' is accepted.
        cmGeneralLedgerSelect1.ErrorMask = _
            cmGeneralLedgerSelect1.ErrorMask Or ErrorMask.DataNotFoundOK
    	GeneralLedgerSelect1 = _
cmGeneralLedgerSelect1.FetchData()
 	    ' A NULL count is reported as 0.
 	    If GeneralLedgerSelect1.IsDBNull(0) Then
            m_RecordCount = 0
        Else
            m_RecordCount = GeneralLedgerSelect1.GetInt32(0)
        End If
    	GeneralLedgerSelect1.Close()
        Return m_RecordCount
    End Function

    ''' <summary>
    ''' A GeneralLedgerDataSet is filled in place; another DataSet type is filled through a new
    ''' GeneralLedgerDataSet and merged.
    ''' </summary>
    Public Overridable Overloads Function Fill( _
       ByVal dataSet As DataSet) As Integer Implements System.Data.IDataAdapter.Fill, IdpPaymentSummaryDataAdapter.Fill
        dpPaymentSummarySet = TryCast(dataSet, GeneralLedgerDataSet)
        If Not dpPaymentSummarySet Is Nothing Then
            Return Fill(dpPaymentSummarySet)
        Else
            dpPaymentSummarySet = New GeneralLedgerDataSet
            ' This inner call uses the parameters stored by an earlier call, so it throws
            ' ArgumentException if none were ever created.
            Fill(dpPaymentSummarySet)
            dataSet.Merge(dpPaymentSummarySet)
            Return 0
        End If
    End Function

    Public Overridable Overloads Function FillPage( _
        ByVal dataSet As DataSet, _
        ByVal startRow As Integer, _
        ByVal maxRows As Integer) As Integer Implements IdpPaymentSummaryDataAdapter.FillPage
        dpPaymentSummarySet = TryCast(dataSet, GeneralLedgerDataSet)
        If Not dpPaymentSummarySet Is Nothing Then
            Return FillPage(dpPaymentSummarySet, startRow, maxRows)
        Else
            dpPaymentSummarySet = New GeneralLedgerDataSet
            FillPage(dpPaymentSummarySet, startRow, maxRows)
            dataSet.Merge(dpPaymentSummarySet)
            Return 0
        End If
    End Function


#End Region

#Region "Typed Dataset and Dataview fill returning a value"

    ''' <summary>
    ''' Repeats the query with the filter values stored in fillDataParameters.
    ''' </summary>
    Public Overridable Overloads Function Fill( _
    ByVal dataSet As GeneralLedgerDataSet) As Integer Implements IdpPaymentSummaryDataAdapter.Fill
        If Not fillDataParameters Is Nothing Then
            ' Each stored value is turned into text and parsed back into its DateTime or Boolean
            ' type before being passed on.
            Fill(dataSet, DateTime.Parse(fillDataParameters(0).Value.ToString), DateTime.Parse(fillDataParameters(1).Value.ToString), Boolean.Parse(fillDataParameters(2).Value.ToString), Boolean.Parse(fillDataParameters(3).Value.ToString))
        Else
            ' Raised when neither GetFillParameters nor a parameterised Fill, FillPage or
            ' GetRecordCount has created the parameter array yet.
            Throw New ArgumentException
        End If
        Return 0
    End Function

    Public Overridable Overloads Function FillPage( _
    ByVal dataSet As GeneralLedgerDataSet, _
    ByVal startRow As Integer, _
    ByVal maxRows As Integer _
  ) As Integer Implements IdpPaymentSummaryDataAdapter.FillPage
        If Not fillDataParameters Is Nothing Then
            FillPage(dataSet, DateTime.Parse(fillDataParameters(0).Value.ToString), DateTime.Parse(fillDataParameters(1).Value.ToString), Boolean.Parse(fillDataParameters(2).Value.ToString), Boolean.Parse(fillDataParameters(3).Value.ToString), startRow, maxRows)
        Else
            Throw New ArgumentException
        End If
        Return 0
    End Function

#End Region

#Region "Execute the command"

    ''' <summary>
    ''' Expects connDefault, dpPaymentSummarySet, the AV filter fields and orderString to have been
    ''' set by Fill or FillPage beforehand.
    ''' </summary>
    Public Sub executePrivate( _
        ByVal startRow As Integer, _
        ByVal maxRows As Integer _
    )

        scmdbuf = "SELECT [GLGUID], [ClientGUID], [GLAmount], [GLTransactionD" & _
"ateTime], [GLEntryCreatedBy], [GLPaymentTypeGUID], [GLTransactionNotes], [GLID]," & _
" [GLLocationID], [GLPaymentBanked], [GLPaymentBankedDate], [GLTransactionTypeID]" & _
" FROM [GeneralLedger]"
        scmdbuf = _
scmdbuf & " WHERE ([GLTransactionTypeID] = 1)"
        sWhereString = ""
        ' Same rules as in GetInternalRecordCount, but checked against the stored AV copies.
        If Not fillDataParameters(0).Value Is Nothing AndAlso _
            AV8StartDa <> Nothing AndAlso _
            Not fillDataParameters(1).Value Is Nothing AndAlso _
            AV9EndDate <> Nothing Then
            sWhereString = _
sWhereString & " and ([GLTransactionDateTime] >= " & IIf( AV8StartDa > DateTimeUtil.YMDToD(1753, 1, 1), "'" & DateTimeUtil.TToC(AV8StartDa, 10, 8, 0, 0) & "'", "convert( " & "DATETIME" & ", " & "'17530101'" & ", 112 )" ) & " and [GLTransactionDateTime] <= " & IIf( AV9EndDate > DateTimeUtil.YMDToD(1753, 1, 1), "'" & DateTimeUtil.TToC(AV9EndDate, 10, 8, 0, 0) & "'", "convert( " & "DATETIME" & ", " & "'17530101'" & ", 112 )" ) & ")"
        End If
        If Not AV11AllPay Then
            sWhereString = _
sWhereString & " and ([GLPaymentBanked] = " & IIf( AV10Banked, "1", "0" ) & ")"
        End If
        scmdbuf = scmdbuf & sWhereString
        ' The ORDER BY text is appended only when orderString is not blank; with an empty Order,
        ' rows come back in whatever order the database returns them.
        If orderString.TrimEnd(" ".ToCharArray()).CompareTo("".TrimEnd(" "c)) <> 0 Then
            scmdbuf = scmdbuf & orderString
        End If
        cmGeneralLedgerSelect2 = connDefault.GetNewCommand(scmdbuf, False)
        cmGeneralLedgerSelect2.ErrorMask = _
            cmGeneralLedgerSelect2.ErrorMask Or ErrorMask.DataNotFoundOK
        GeneralLedgerSelect2 = cmGeneralLedgerSelect2.FetchData()
        ' Skips rows by reading past them. For example, startRow 20 and maxRows 10 pass over 20
        ' rows and then copy the 21st through the 30th, or fewer if the result runs out.
        While cmGeneralLedgerSelect2.HasMoreRows AndAlso startRow > 0
            startRow = startRow - 1
            cmGeneralLedgerSelect2.HasMoreRows = GeneralLedgerSelect2.Read()
        End While
        Dim count As Integer = 0
        ' The loop stops when rows run out or when count reaches maxRows. A maxRows of 0 therefore
        ' copies nothing.
        While cmGeneralLedgerSelect2.HasMoreRows _
            AndAlso count <> maxRows
            ' The column ordinals 0 to 11 follow the SELECT list and the Attribute enum.
            m_GLGUID = dsDefault.Db.GetGuidNE(GeneralLedgerSelect2, 0, m__GLGUIDIsNull)
            m_ClientGUID = dsDefault.Db.GetGuidNE(GeneralLedgerSelect2, 1, m__ClientGUIDIsNull)
            m_GLAmount = dsDefault.Db.GetDecimal(GeneralLedgerSelect2, 2, m__GLAmountIsNull)
            m_GLTransactionDateTime = dsDefault.Db.GetDateTimeNE(GeneralLedgerSelect2, 3, m__GLTransactionDateTimeIsNull)
            m_GLEntryCreatedBy = dsDefault.Db.GetInt32(GeneralLedgerSelect2, 4, m__GLEntryCreatedByIsNull)
            m_GLPaymentTypeGUID = dsDefault.Db.GetGuid(GeneralLedgerSelect2, 5, m__GLPaymentTypeGUIDIsNull)
            m_GLTransactionNotes = dsDefault.Db.GetStringNE(GeneralLedgerSelect2, 6, m__GLTransactionNotesIsNull)
            m_GLID = dsDefault.Db.GetInt32(GeneralLedgerSelect2, 7, m__GLIDIsNull)
            m_GLLocationID = dsDefault.Db.GetInt32(GeneralLedgerSelect2, 8, m__GLLocationIDIsNull)
            m_GLPaymentBanked = dsDefault.Db.GetBooleanNE(GeneralLedgerSelect2, 9, m__GLPaymentBankedIsNull)
            m_GLPaymentBankedDate = dsDefault.Db.GetDateTimeNE(GeneralLedgerSelect2, 10, m__GLPaymentBankedDateIsNull)
            m_GLTransactionTypeID = dsDefault.Db.GetInt32NE(GeneralLedgerSelect2, 11, m__GLTransactionTypeIDIsNull)
            rowGeneralLedger = _
                 dpPaymentSummarySet.GeneralLedger.NewGeneralLedgerRow()
            ' Each column whose IsNull flag is set is stored as DBNull rather than as the buffered
            ' default value.
            rowGeneralLedger.Item("GLGUID") = IIf(m__GLGUIDIsNull, Convert.DBNull, m_GLGUID)
            rowGeneralLedger.Item("ClientGUID") = IIf(m__ClientGUIDIsNull, Convert.DBNull, m_ClientGUID)
            rowGeneralLedger.Item("GLAmount") = IIf(m__GLAmountIsNull, Convert.DBNull, m_GLAmount)
            rowGeneralLedger.Item("GLTransactionDateTime") = IIf(m__GLTransactionDateTimeIsNull, Convert.DBNull, m_GLTransactionDateTime)
            rowGeneralLedger.Item("GLEntryCreatedBy") = IIf(m__GLEntryCreatedByIsNull, Convert.DBNull, m_GLEntryCreatedBy)
            rowGeneralLedger.Item("GLPaymentTypeGUID") = IIf(m__GLPaymentTypeGUIDIsNull, Convert.DBNull, m_GLPaymentTypeGUID)
            rowGeneralLedger.Item("GLTransactionNotes") = IIf(m__GLTransactionNotesIsNull, Convert.DBNull, m_GLTransactionNotes)
            rowGeneralLedger.Item("GLID") = IIf(m__GLIDIsNull, Convert.DBNull, m_GLID)
            rowGeneralLedger.Item("GLLocationID") = IIf(m__GLLocationIDIsNull, Convert.DBNull, m_GLLocationID)
            rowGeneralLedger.Item("GLPaymentBanked") = IIf(m__GLPaymentBankedIsNull, Convert.DBNull, m_GLPaymentBanked)
            rowGeneralLedger.Item("GLPaymentBankedDate") = IIf(m__GLPaymentBankedDateIsNull, Convert.DBNull, m_GLPaymentBankedDate)
            rowGeneralLedger.Item("GLTransactionTypeID") = IIf(m__GLTransactionTypeIDIsNull, Convert.DBNull, m_GLTransactionTypeID)
            ' Adds the row and marks it unchanged.
            AddRowGeneralledger()
            count = count + 1
            cmGeneralLedgerSelect2.HasMoreRows = GeneralLedgerSelect2.Read()
        End While
        GeneralLedgerSelect2.Close()
        Cleanup()
    End Sub

    ''' <summary>
    ''' Disposes the DataStore created in the constructor.
    ''' </summary>
    Protected Sub Cleanup()
    	dsDefault.Dispose()
    End Sub

    Private Sub AddRowGeneralledger()
        dpPaymentSummarySet.GeneralLedger.AddGeneralLedgerRow(rowGeneralLedger)
        ' After AcceptChanges the filled rows have the Unchanged state, so they are not treated as
        ' pending inserts.
        rowGeneralLedger.AcceptChanges()
    End Sub

#End Region

#Region "Initializing the Order"

    ''' <summary>
    ''' Leaves the sort list empty, so no ORDER BY is added until the caller fills Order.
    ''' </summary>
    Private Sub Init_order_Generalledger()
        Me.Order = New ArrayList()
    End Sub

#End Region

#Region "Attribute names and Order"

    ''' <summary>
    ''' Returns the bracketed column name, for example "[GLAmount]" for Attribute.GLAmount.
    ''' </summary>
    Public Shared Function GetAttributeName(ByVal attribute As dpPaymentSummaryDataAdapter.Attribute) As String
    	return attributeNames(attribute)
	End Function

    ''' <summary>
    ''' Each value is both an index into attributeNames and the column ordinal that executePrivate
    ''' reads from.
    ''' </summary>
    Public Enum Attribute As Integer
        GLGUID = 0
        ClientGUID = 1
        GLAmount = 2
        GLTransactionDateTime = 3
        GLEntryCreatedBy = 4
        GLPaymentTypeGUID = 5
        GLTransactionNotes = 6
        GLID = 7
        GLLocationID = 8
        GLPaymentBanked = 9
        GLPaymentBankedDate = 10
        GLTransactionTypeID = 11
    End Enum

#End Region

#Region "Standard functions used from within the partial code"

    ''' <summary>
    ''' Resets the filter copies and the one-row buffer to their defaults before each fill.
    ''' </summary>
    Private Sub Initialize()
    	Me.resourceManager = Deklarit.Utils.ResourceManager.Instance
    	Me.resourceManagerTables =  New System.Resources.ResourceManager("Tables", System.Reflection.Assembly.GetExecutingAssembly)
		AV8StartDa = Nothing
        AV9EndDate = Nothing
        AV10Banked = False
        AV11AllPay = False
		scmdbuf = ""
        sWhereString = ""
        m_RecordCount = 0
        dktmp_char2 = ""
        dktmp_char1 = ""
        
        m__GLGUIDIsNull = False
        m_GLGUID = System.Guid.Empty

        m__ClientGUIDIsNull = False
        m_ClientGUID = System.Guid.Empty

        m__GLAmountIsNull = False
        m_GLAmount = 0

        m__GLTransactionDateTimeIsNull = False
        m_GLTransactionDateTime = Nothing

        m__GLEntryCreatedByIsNull = False
        m_GLEntryCreatedBy = 0

        m__GLPaymentTypeGUIDIsNull = False
        m_GLPaymentTypeGUID = System.Guid.Empty

        m__GLTransactionNotesIsNull = False
        m_GLTransactionNotes = ""

        m__GLIDIsNull = False
        m_GLID = 0

        m__GLLocationIDIsNull = False
        m_GLLocationID = 0

        m__GLPaymentBankedIsNull = False
        m_GLPaymentBanked = False

        m__GLPaymentBankedDateIsNull = False
        m_GLPaymentBankedDate = Nothing

        m__GLTransactionTypeIDIsNull = False
        m_GLTransactionTypeID = 0


        ' An explicitly assigned transaction takes priority. Otherwise the adapter joins the
        ' transaction stored in the thread's named data slot, if there is one.
        If Me.Transaction Is Nothing Then
            Me.Transaction = CType(Thread.GetData(Thread.GetNamedDataSlot(DeklaritTransaction.TransactionSlotName)), IDbTransaction)
        End If
    End Sub

#End Region


End Class

End Namespace
