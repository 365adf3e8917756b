' Loads GeneralLedgerPayment rows whose [GLGUID] equals a given GUID from a SQL Server Compact
' database into a typed GeneralLedgerPaymentDataSet, either all of them or one page, and counts
' them. Each Fill or FillPage call runs Initialize, gets a connection from the Deklarit DataStore
' for the current transaction, stores the GUID in the parameter array and in AV8Invoice, and
' rebuilds the ORDER BY text from Order. It then hands off to executePrivate, which builds the
' SELECT, skips and reads rows, and adds each one to the dataset. Optional Filter text is placed
' in the WHERE clause of both the row query and the count query. The adapter only reads: the
' IDataAdapter schema and mapping members do no work, and Update throws.
Imports Deklarit.Data
Imports Deklarit
Imports MPLicense
Imports System
Imports System.Data
Imports System.Data.SqlServerCe
Imports System.Resources
Imports Deklarit.Utils


Namespace MPBF.SQLCE
''' <summary>
''' Fields hold per-call state (target dataset, connection, commands, current row), so calls on one
''' instance must not overlap.
''' </summary>
Public Class dpGeneralLedgerPaymentsDataAdapter

    Implements IDataAdapter
    Implements IdpGeneralLedgerPaymentsDataAdapter

    ' Declarations
    Private dpGeneralLedgerPaymentsSet As GeneralLedgerPaymentDataSet
    ''' <summary>
    ''' Either set explicitly or, when still Nothing at the start of a fill, taken from the thread's
    ''' named data slot by Initialize; once set it is reused by every later call.
    ''' </summary>
    Private daCurrentTransaction As IDbTransaction
    ''' <summary>
    ''' Raw text given to Filter; filterString holds the form built from it by QueryHelper that goes
    ''' right after WHERE. While Filter is never set, filterString stays Nothing, which VB string
    ''' concatenation treats as empty, leaving only the GLGUID test.
    ''' </summary>
    Private filterCondition As String
    Private filterString As String
    Private filterStringCond As String
    ''' <summary>
    ''' orderString is the ORDER BY text used by the row query; both strings are recomputed from
    ''' Order on every fill.
    ''' </summary>
    Private orderString As String
    Private reverseOrderString As String
    Private orderArray As ArrayList
    ''' <summary>
    ''' One-element array holding the InvoiceGUID parameter; built lazily, and its Value carries the
    ''' last GUID to the parameterless Fill and FillPage overloads.
    ''' </summary>
    Private fillDataParameters() As SqlCeParameter
    ''' <summary>
    ''' Row being built by executePrivate until AddRowGeneralledgerpayment adds it to the table.
    ''' </summary>
    Private rowGeneralLedgerPayment As GeneralLedgerPaymentDataSet.GeneralLedgerPaymentRow

    ' Attributes for optimistic locking
    Private m_RecordCount As Integer


    Private m_AmountPaid As Decimal
    Private m_GeneralLedgerPaymentGST As Decimal

    ' Variables used to materialize objects
    Private scmdbuf As String
    Private m_WhereString As String


    ''' <summary>
    ''' Null flags written by the dsDefault.Db getters for each column; when a flag is true the
    ''' matching row column gets DBNull instead of the value field.
    ''' </summary>
    Private m__GeneralLedgerPaymentGUIDIsNull As Boolean
    Private m__GLGUIDIsNull As Boolean
    Private m__GLPaymentForGLGUIDIsNull As Boolean
    Private m__AmountPaidIsNull As Boolean
    Private m__GeneralLedgerPaymentGSTIsNull As Boolean

    ' Current value of parameters passed to Fill functions

    Private AV8Invoice As Guid
    ' Variables used to materialize relations

    Private m_GeneralLedgerPaymentGUID As Guid
    Private m_GLGUID As Guid
    Private m_GLPaymentForGLGUID As Guid
    ' Declare the data store, connection and transaction for this aspect
    ' The transaction object is a reference to the transaction object
    ' in DBStore.
    ' The connection object is an isolated database connection for this object.

    Dim dsDefault As New Deklarit.Data.DataStore(New SqlCeHandler, Configuration.ConnectionString, DeklaritTransaction.TransactionSlotName)

    Private resourceManager As System.Resources.ResourceManager
    Private resourceManagerTables As System.Resources.ResourceManager

    ''' <summary>
    ''' Obtained anew from dsDefault for the current transaction on each fill or count.
    ''' </summary>
    Dim connDefault As Deklarit.Data.ReadWriteConnection

    ' SQL Persistent commands for GeneralLedgerPayment
    Dim cmGeneralLedgerPaymentSelect1 As Deklarit.Data.ReadWriteCommand
    ''' <summary>
    ''' Command and reader for the COUNT(*) query in GetInternalRecordCount.
    ''' </summary>
    Dim GeneralLedgerPaymentSelect1 As System.Data.IDataReader


    ''' <summary>
    ''' Command and reader for the row SELECT in executePrivate.
    ''' </summary>
    Dim cmGeneralLedgerPaymentSelect2 As Deklarit.Data.ReadWriteCommand
    Dim GeneralLedgerPaymentSelect2 As System.Data.IDataReader


    ''' <summary>
    ''' Bracketed column names indexed by the Attribute enum value, so their order must match the
    ''' enum's member order; used for the ORDER BY text and GetAttributeName.
    ''' </summary>
    Private Shared attributeNames() As String = New String() {"[GeneralLedgerPaymentGUID]", _
        "[GLGUID]", _
        "[GLPaymentForGLGUID]", _
        "[AmountPaid]", _
        "[GeneralLedgerPaymentGST]"}

    ' Constructor and destructor
    Public Sub New()

        MyBase.New()

        ' The default order must exist before the order strings are built, because GetOrderString
        ' reads ListOrder.Count and a Nothing list would throw.
        Init_order_Generalledgerpayment()
        orderString = GetOrderString(Order, True)
        reverseOrderString = GetOrderString(Order, False)

    End Sub

    ' Public properties

    Public Property Transaction() As System.Data.IDbTransaction Implements IdpGeneralLedgerPaymentsDataAdapter.Transaction

        Get
            Return daCurrentTransaction
        End Get

        Set(ByVal Value As System.Data.IDbTransaction)
            daCurrentTransaction = Value
        End Set

    End Property


    ''' <summary>
    ''' A new list changes the sorting from the next Fill or FillPage, which rebuild the order
    ''' strings; GetRecordCount does not use it.
    ''' </summary>
    Public Property Order() As ArrayList Implements IdpGeneralLedgerPaymentsDataAdapter.Order

        Get
            Return orderArray
        End Get

        Set(ByVal Value As ArrayList)
            orderArray = Value
        End Set

    End Property

    ''' <summary>
    ''' One sort key: the column, its direction, and the bracketed column name looked up from
    ''' attributeNames at construction.
    ''' </summary>
    Public Class OrderAttribute
        Public OrderAttributeName As Attribute
        Public OrderAttributeAscending As Boolean
        Public OrderAttributeString As String

        Public Sub New( _
                  ByVal orderAttributeName As Attribute, _
                ByVal orderAttributeAscending As Boolean)
            Me.OrderAttributeName = orderAttributeName
            Me.OrderAttributeAscending = orderAttributeAscending
            OrderAttributeString = dpGeneralLedgerPaymentsDataAdapter.attributeNames(Me.OrderAttributeName)
        End Sub

        ''' <summary>
        ''' The one-argument form always sorts ascending.
        ''' </summary>
        Public Sub New( _
                                 ByVal orderAttributeName As Attribute)
            Me.OrderAttributeName = orderAttributeName

            Me.OrderAttributeAscending = True
            OrderAttributeString = dpGeneralLedgerPaymentsDataAdapter.attributeNames(Me.OrderAttributeName)
        End Sub


    End Class
    ''' <summary>
    ''' Joins the keys after a leading ORDER BY, separated by commas, and returns an empty string
    ''' for an empty list. A key is written plain when its ascending flag equals AscendingOrder and
    ''' with DESC otherwise, so passing False flips every direction. With the default keys, True
    ''' gives " ORDER BY  [GLGUID],  [GeneralLedgerPaymentGUID]" and False gives the same text with
    ''' " DESC" after each name.
    ''' </summary>
    Public Shared Function GetOrderString( _
          ByVal ListOrder As ArrayList, _
          ByVal AscendingOrder As Boolean) As String

        Dim myOrderAttribute As OrderAttribute

        Dim theOrderString As String = ""
        Dim sep As String = ""

        If ListOrder.Count > 0 Then
            sep = " ORDER BY "
        End If

        Dim myEnum As System.Collections.IEnumerator = ListOrder.GetEnumerator()


        While myEnum.MoveNext()
            myOrderAttribute = CType(myEnum.Current(), OrderAttribute)

            If myOrderAttribute.OrderAttributeAscending = AscendingOrder Then
                theOrderString = theOrderString & sep & " " & myOrderAttribute.OrderAttributeString
            Else
                theOrderString = theOrderString & sep & " " & myOrderAttribute.OrderAttributeString & " DESC"
            End If

            ' Every key after the first gets a comma instead of the keyword.
            sep = ", "
        End While

        GetOrderString = theOrderString

    End Function


    ''' <summary>
    ''' Fixed at Passthrough; assigned values are discarded.
    ''' </summary>
    Public Property MissingMappingAction() As System.Data.MissingMappingAction Implements System.Data.IDataAdapter.MissingMappingAction
        Get
            Return System.Data.MissingMappingAction.Passthrough
        End Get
        Set(ByVal Value As System.Data.MissingMappingAction)
            ' Do nothing
        End Set
    End Property

    ''' <summary>
    ''' Fixed at Ignore; assigned values are discarded.
    ''' </summary>
    Public Property MissingSchemaAction() As System.Data.MissingSchemaAction Implements System.Data.IDataAdapter.MissingSchemaAction
        Get
            Return System.Data.MissingSchemaAction.Ignore
        End Get
        Set(ByVal Value As System.Data.MissingSchemaAction)
            ' Do nothing
        End Set
    End Property

    ''' <summary>
    ''' A fresh empty collection is returned on every read, so mappings added through it are not
    ''' kept or used.
    ''' </summary>
    Public ReadOnly Property TableMappings() As System.Data.ITableMappingCollection Implements System.Data.IDataAdapter.TableMappings
        Get

            Return New System.Data.Common.DataTableMappingCollection
        End Get
    End Property

    ' Public methods

    Public Overridable Function FillSchema(ByVal dataSet As DataSet, ByVal schemaType As System.Data.SchemaType) As System.Data.DataTable() Implements System.Data.IDataAdapter.FillSchema
        ' Returns the tables already in the dataset, unchanged; schemaType is not consulted and no
        ' schema is read from the database.
        Dim _dataTable(dataSet.Tables.Count - 1) As DataTable

        dataSet.Tables.CopyTo(_dataTable, 0)

        Return _dataTable

    End Function

    ''' <summary>
    ''' Writing back is not supported here; every call throws.
    ''' </summary>
    Public Overridable Function Update(ByVal dataSet As System.Data.DataSet) As Integer Implements System.Data.IDataAdapter.Update
        Throw New InvalidOperationException
    End Function

    Public Overridable Function GetFillParameters() As System.Data.IDataParameter() Implements System.Data.IDataAdapter.GetFillParameters

        ' The array is created once and then reused, so a caller that sets its Value before
        ' calling the parameterless Fill supplies the GUID that Fill reads.
        If fillDataParameters Is Nothing Then
            Dim _InvoiceGUIDParam As New SqlCeParameter("InvoiceGUID", SqlDbType.UniqueIdentifier)
            fillDataParameters = New SqlCeParameter() {_InvoiceGUIDParam}

        End If


        GetFillParameters = fillDataParameters

    End Function

    ''' <summary>
    ''' The parameter array is built on the first call; every call stores its GUID, which the
    ''' parameterless Fill and FillPage overloads reuse.
    ''' </summary>
    Private Sub SetFillParameters(ByVal invoiceGUID As Guid)
        If fillDataParameters Is Nothing Then
            GetFillParameters()

        End If
        fillDataParameters(0).Value = invoiceGUID
    End Sub

    ''' <summary>
    ''' Loads every matching row: executePrivate gets startRow 0 and maxRows -1, which never equals
    ''' the processed count, so no limit applies. Returns 0, not the row count, and Cleanup disposes
    ''' dsDefault whether or not the read throws.
    ''' </summary>
    Public Overridable Function Fill(ByVal dataSet As GeneralLedgerPaymentDataSet, ByVal invoiceGUID As Guid) As Integer Implements IdpGeneralLedgerPaymentsDataAdapter.Fill
        ' Resets per-call fields and picks up a thread transaction before the connection below is
        ' requested for it.
        Initialize()


        Try
            connDefault = dsDefault.GetReadWriteConnection(Me.daCurrentTransaction)

            dpGeneralLedgerPaymentsSet = dataSet

            SetFillParameters(invoiceGUID)

            ' executePrivate binds this field, not the parameter array, to the query.
            AV8Invoice = invoiceGUID

            orderString = GetOrderString(Order, True)
            reverseOrderString = GetOrderString(Order, False)

            executePrivate(0, -1)

        Finally
            Cleanup()
        End Try

        Return 0

    End Function

    ''' <summary>
    ''' Same path as Fill, but startRow rows are skipped and at most maxRows are added; startRow 20
    ''' with maxRows 10 yields the 21st to 30th rows in the current order. Returns 0.
    ''' </summary>
    Public Overridable Function FillPage(ByVal dataSet As GeneralLedgerPaymentDataSet, ByVal invoiceGUID As Guid, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IdpGeneralLedgerPaymentsDataAdapter.FillPage
        Initialize()


        Try
            connDefault = dsDefault.GetReadWriteConnection(Me.daCurrentTransaction)

            dpGeneralLedgerPaymentsSet = dataSet

            SetFillParameters(invoiceGUID)

            AV8Invoice = invoiceGUID

            orderString = GetOrderString(Order, True)
            reverseOrderString = GetOrderString(Order, False)

            executePrivate(startRow, maxRows)

        Finally
            Cleanup()
        End Try

        Return 0

    End Function

    ''' <summary>
    ''' Counts rows matching the GUID and the current Filter. It does not call Initialize, so it
    ''' uses whatever Transaction is already set, and it also stores the GUID for later
    ''' parameterless fills.
    ''' </summary>
    Public Overridable Function GetRecordCount(ByVal invoiceGUID As Guid) As Integer Implements IdpGeneralLedgerPaymentsDataAdapter.GetRecordCount

        Try
            SetFillParameters(invoiceGUID)


            GetRecordCount = GetInternalRecordCount(invoiceGUID)
        Finally
            Cleanup()
        End Try

    End Function

    Private Function GetInternalRecordCount(ByVal invoiceGUID As Guid) As Integer

        connDefault = dsDefault.GetReadWriteConnection(Me.daCurrentTransaction)

        Dim PartialWhereString As String

        ' Filter is applied here as in the fill, so with a Filter set the count covers only the
        ' filtered payments matching the GUID.
        PartialWhereString = " WHERE " + filterString + "  [GLGUID] = ?"

        ' Initialize the record count command 
        scmdbuf = "SELECT COUNT(*) FROM [GeneralLedgerPayment]" & PartialWhereString & _
            "  "


        cmGeneralLedgerPaymentSelect1 = connDefault.GetNewCommand(scmdbuf, False)
        ' The InvoiceGUID parameter is added only when the command has none, so a command that
        ' already carries one does not get a second.
        If cmGeneralLedgerPaymentSelect1.IDbCommand.Parameters.Count = 0 Then
            cmGeneralLedgerPaymentSelect1.IDbCommand.Parameters.Add( _
                     New SqlCeParameter("InvoiceGUID", SqlDbType.UniqueIdentifier))
        End If

        cmGeneralLedgerPaymentSelect1.SetParameter(0, invoiceGUID)

        cmGeneralLedgerPaymentSelect1.ErrorMask = _
          cmGeneralLedgerPaymentSelect1.ErrorMask Or Deklarit.Data.ErrorMask.NoRowFound

        GeneralLedgerPaymentSelect1 = cmGeneralLedgerPaymentSelect1.FetchData
        ' A null count is read as zero; otherwise the single column is taken as Int32.
        If GeneralLedgerPaymentSelect1.IsDBNull(0) Then
            m_RecordCount = 0
        Else
            m_RecordCount = GeneralLedgerPaymentSelect1.GetInt32(0)
        End If

        GeneralLedgerPaymentSelect1.Close()

        GetInternalRecordCount = m_RecordCount

    End Function


    ' Fill attempts to work the same as a dataadapter in .NET

    Public Overridable Function Fill(ByVal dataSet As System.Data.DataSet) As Integer Implements System.Data.IDataAdapter.Fill, IdpGeneralLedgerPaymentsDataAdapter.Fill


        ' A typed dataset is filled directly with the stored GUID; any other DataSet receives the
        ' rows through Merge from a temporary typed dataset. Both paths reach the typed Fill,
        ' which needs the parameter array to exist.
        dpGeneralLedgerPaymentsSet = TryCast(dataSet, GeneralLedgerPaymentDataSet)

        ' If there is no DataSet else it will fail on adding the 
        ' first table to the dataset.
        If Not dpGeneralLedgerPaymentsSet Is Nothing Then
            Return Fill(dpGeneralLedgerPaymentsSet)
        Else
            dpGeneralLedgerPaymentsSet = New GeneralLedgerPaymentDataSet
            Fill(dpGeneralLedgerPaymentsSet)

            ' Create a new data adapter and dataset because no typed 
            ' dataset was passed.

            dataSet.Merge(dpGeneralLedgerPaymentsSet)
            Return 0

        End If


    End Function

    Public Overridable Function FillPage(ByVal dataSet As DataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IdpGeneralLedgerPaymentsDataAdapter.FillPage


        dpGeneralLedgerPaymentsSet = TryCast(dataSet, GeneralLedgerPaymentDataSet)


        ' If there is no DataSet else it will fail on adding the 
        ' first table to the dataset.
        If Not dpGeneralLedgerPaymentsSet Is Nothing Then
            Return FillPage(dpGeneralLedgerPaymentsSet, startRow, maxRows)
        Else
            dpGeneralLedgerPaymentsSet = New GeneralLedgerPaymentDataSet
            FillPage(dpGeneralLedgerPaymentsSet, startRow, maxRows)

            ' Create a new data adapter and dataset because no typed 
            ' dataset was passed.

            dataSet.Merge(dpGeneralLedgerPaymentsSet)
            Return 0

        End If


    End Function

    ''' <summary>
    ''' Reuses the GUID last stored in the parameter array and throws ArgumentException when the
    ''' array was never built. The Value must hold a GUID or its string form for the Guid
    ''' constructor to succeed.
    ''' </summary>
    Public Overridable Function Fill(ByVal dataSet As GeneralLedgerPaymentDataSet) As Integer Implements IdpGeneralLedgerPaymentsDataAdapter.Fill

        If Not (fillDataParameters Is Nothing) Then
            Fill(dataSet, New Guid(fillDataParameters(0).Value.ToString))
        Else ' Complain about not being able to find the parameters
            Throw New ArgumentException
        End If

        Return 0
    End Function

    Public Overridable Function FillPage(ByVal dataSet As GeneralLedgerPaymentDataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IdpGeneralLedgerPaymentsDataAdapter.FillPage

        If Not (fillDataParameters Is Nothing) Then
            ' Reuses the GUID stored by the latest Fill, FillPage or GetRecordCount call. With no
            ' parameter array built, this throws ArgumentException.
            FillPage(dataSet, New Guid(fillDataParameters(0).Value.ToString), startRow, maxRows)

        Else ' Complain about not being able to find the parameters
            Throw New ArgumentException
        End If

        Return 0

    End Function

    ' Protected methods

    Public Sub executePrivate(ByVal startRow As Integer, ByVal maxRows As Integer)

        ' filterString sits directly before the GLGUID test; with Filter unset it adds nothing.
        m_WhereString = " WHERE " + filterString + "  [GLGUID] = ?"

        ' Initialize the persistent command
        scmdbuf = "SELECT [GeneralLedgerPaymentGUID], [GLGUID], [GLPaymentForGLGUID], " & _
            "[AmountPaid], [GeneralLedgerPaymentGST] FROM [GeneralLedgerPayment]" & _
            m_WhereString & " " & orderString & "  "

        cmGeneralLedgerPaymentSelect2 = _
            connDefault.GetNewCommand(scmdbuf, False)
        ' Same guard as the count query: a parameter is added only when the command has none.
        If cmGeneralLedgerPaymentSelect2.IDbCommand.Parameters.Count = 0 Then
            cmGeneralLedgerPaymentSelect2.IDbCommand.Parameters.Add( _
            New SqlCeParameter("InvoiceGUID", SqlDbType.UniqueIdentifier))

        End If

        ' Binds AV8Invoice, which the calling Fill or FillPage has just set.
        cmGeneralLedgerPaymentSelect2.SetParameter(0, AV8Invoice)
        cmGeneralLedgerPaymentSelect2.ErrorMask = cmGeneralLedgerPaymentSelect2.ErrorMask Or Deklarit.Data.ErrorMask.NoRowFound

        ' execute the persistent command and loop over the result set
        GeneralLedgerPaymentSelect2 = cmGeneralLedgerPaymentSelect2.FetchData()

        ' Skip records as specified by startRow
        While cmGeneralLedgerPaymentSelect2.HasMoreRows AndAlso startRow > 0
            ' Rows are skipped on the client, one Read each; when startRow exceeds the rows
            ' available, Read returns False and no row is added.
            startRow = startRow - 1
            cmGeneralLedgerPaymentSelect2.HasMoreRows = GeneralLedgerPaymentSelect2.Read
        End While

        Dim recordsProcessed As Integer = 0

        ' maxRows counts only rows added after the skip: -1 never matches recordsProcessed, so
        ' reading runs to the end, and 0 adds nothing.
        Do While cmGeneralLedgerPaymentSelect2.HasMoreRows

            ' exit the loop if the number of records reach the maximum specified 
            ' by maxRows
            If recordsProcessed = maxRows Then Exit Do

            'NOTE: No relations requested


            ' Read values from the result set as dictated by the mapping
            m_GeneralLedgerPaymentGUID = dsDefault.Db.GetGuid(GeneralLedgerPaymentSelect2, 0, m__GeneralLedgerPaymentGUIDIsNull)

            ' Column ordinals 0 to 4 follow the SELECT list order, so reordering the columns there
            ' means renumbering these reads.
            m_GLGUID = dsDefault.Db.GetGuidNE(GeneralLedgerPaymentSelect2, 1, m__GLGUIDIsNull)

            m_GLPaymentForGLGUID = dsDefault.Db.GetGuid(GeneralLedgerPaymentSelect2, 2, m__GLPaymentForGLGUIDIsNull)

            m_AmountPaid = dsDefault.Db.GetDecimal(GeneralLedgerPaymentSelect2, 3, m__AmountPaidIsNull)

            m_GeneralLedgerPaymentGST = dsDefault.Db.GetDecimal(GeneralLedgerPaymentSelect2, 4, m__GeneralLedgerPaymentGSTIsNull)

            ' The row is created from the target table, filled column by column, then added.
            rowGeneralLedgerPayment = dpGeneralLedgerPaymentsSet.GeneralLedgerPayment.NewGeneralLedgerPaymentRow()



            ' IIf evaluates both branches and boxes the value; the null flag picks DBNull so a
            ' NULL column is stored as DBNull rather than as the value field's content.
            rowGeneralLedgerPayment("GeneralLedgerPaymentGUID") = IIf(m__GeneralLedgerPaymentGUIDIsNull, System.Convert.DBNull, m_GeneralLedgerPaymentGUID)

            rowGeneralLedgerPayment("GLGUID") = IIf(m__GLGUIDIsNull, System.Convert.DBNull, m_GLGUID)

            rowGeneralLedgerPayment("GLPaymentForGLGUID") = IIf(m__GLPaymentForGLGUIDIsNull, System.Convert.DBNull, m_GLPaymentForGLGUID)

            rowGeneralLedgerPayment("AmountPaid") = IIf(m__AmountPaidIsNull, System.Convert.DBNull, m_AmountPaid)

            rowGeneralLedgerPayment("GeneralLedgerPaymentGST") = IIf(m__GeneralLedgerPaymentGSTIsNull, System.Convert.DBNull, m_GeneralLedgerPaymentGST)


            ' Add the row to the dataset
            AddRowGeneralledgerpayment()
            recordsProcessed = recordsProcessed + 1

            cmGeneralLedgerPaymentSelect2.HasMoreRows = GeneralLedgerPaymentSelect2.Read
        Loop

        ' The reader is closed before Cleanup disposes dsDefault.
        GeneralLedgerPaymentSelect2.Close()
        Cleanup()

    End Sub

    ''' <summary>
    ''' Disposes the DataStore; called at the end of each fill, each count and executePrivate.
    ''' </summary>
    Protected Sub Cleanup()

        dsDefault.Dispose()

    End Sub

    ' Private methods

    Private Sub AddRowGeneralledgerpayment()
        Me.dpGeneralLedgerPaymentsSet.GeneralLedgerPayment.AddGeneralLedgerPaymentRow(rowGeneralLedgerPayment)

        ' AcceptChanges marks the loaded row Unchanged, so the dataset does not report it as a
        ' pending insert.
        rowGeneralLedgerPayment.AcceptChanges()

    End Sub

    Public Property Filter() As String Implements IdpGeneralLedgerPaymentsDataAdapter.Filter

        Get
            Return filterCondition
        End Get

        Set(ByVal Value As String)
            filterCondition = Value
            ' The filter text is built only here, so it applies to every later fill and count
            ' until Filter is assigned again.
            filterString = Deklarit.Data.QueryHelper.AddFilterString(filterCondition)
        End Set

    End Property

    Private Sub Init_order_Generalledgerpayment()
        ' Replaces any existing Order list; only the constructor calls this.
        Order = New ArrayList
        ' The WHERE clause fixes GLGUID to one value, so GeneralLedgerPaymentGUID follows it to
        ' rank the returned rows among themselves, and rows fall on the same page between calls.
        Order.Add(New OrderAttribute(Attribute.GLGUID, True))
        Order.Add(New OrderAttribute(Attribute.GeneralLedgerPaymentGUID, True))

    End Sub

    ''' <summary>
    ''' Members take the default values 0 to 4, which index attributeNames in the same order.
    ''' </summary>
    Public Enum Attribute
        GeneralLedgerPaymentGUID
        GLGUID
        GLPaymentForGLGUID
        AmountPaid
        GeneralLedgerPaymentGST
    End Enum


    ''' <summary>
    ''' Looks the name up by enum value: Attribute.AmountPaid, value 3, gives "[AmountPaid]".
    ''' </summary>
    Public Shared Function GetAttributeName(ByVal attribute As Attribute) As String

        Return attributeNames(attribute)
    End Function

    ''' <summary>
    ''' Runs at the start of each Fill and FillPage, clearing values left by an earlier call.
    ''' </summary>
    Private Sub Initialize()

        resourceManager = Deklarit.Utils.ResourceManager.Instance
        resourceManagerTables = New System.Resources.ResourceManager("Tables", System.Reflection.Assembly.GetExecutingAssembly())

        ' Cleared here and set again by the caller right after, so executePrivate never binds a
        ' GUID from an earlier call.
        AV8Invoice = Guid.Empty


        ' Initialize remaining variables
        scmdbuf = ""
        m_WhereString = ""

        m_RecordCount = 0

        'NOTE: No initialization of relations required.

        m__GeneralLedgerPaymentGUIDIsNull = False
        m_GeneralLedgerPaymentGUID = Guid.Empty
        m__GLGUIDIsNull = False
        m_GLGUID = Guid.Empty
        m__GLPaymentForGLGUIDIsNull = False
        m_GLPaymentForGLGUID = Guid.Empty
        m__AmountPaidIsNull = False
        ' Nothing assigned to a Decimal is zero.
        m_AmountPaid = Nothing
        m__GeneralLedgerPaymentGSTIsNull = False
        m_GeneralLedgerPaymentGST = Nothing

        ' A transaction is looked up from the thread slot named by
        ' DeklaritTransaction.TransactionSlotName only while none is set; an assigned one takes
        ' precedence, and the one found stays for later calls.
        If Transaction Is Nothing Then
            Transaction = CType(System.Threading.Thread.GetData(System.Threading.Thread.GetNamedDataSlot(DeklaritTransaction.TransactionSlotName)), IDbTransaction)
        End If
    End Sub

End Class
End Namespace
