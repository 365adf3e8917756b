' Loads rows of the Templates table that have ContactTypeID 3 and DefaultTemplate 1 into a
' TemplatesDataSet, as a read-only IDataAdapter. Fill and FillPage take a connection from a shared
' DataStore and rebuild the ORDER BY text from the Order list. executePrivate then builds and runs
' the SELECT and copies each record into a new Templates row. Order defaults to ContactTypeID then
' TemplateID, and an optional Filter is spliced into the WHERE clause. Option Strict Off lets the
' untyped IIf results and the String arguments to TrimEnd convert implicitly.
Option Strict Off
Imports System.Data
Imports System.Data.Common
Imports System.Collections
Imports System.Resources
Imports System.Reflection

Imports Deklarit.Data
Imports Deklarit.Session
Imports Deklarit.Utils
Imports MPBF.DB


Imports Microsoft.Practices.EnterpriseLibrary.Security
Namespace MPBF.SQL

''' <summary>
''' All query state lives in instance fields shared by the fill, count and execute methods, so
''' overlapping calls on one instance would overwrite each other's buffers.
''' </summary>
Public Class dpDefaultSMSMessageDataAdapter
    Implements IDataAdapter, IdpDefaultSMSMessageDataAdapter

#Region " private declarations "

    Private dpDefaultSMSMessageSet As TemplatesDataSet
    Private daCurrentTransaction As IDbTransaction
    ''' <summary>
    ''' filterCondition is the caller's raw text; filterString is its converted form, and it is the
    ''' text placed in the WHERE clause.
    ''' </summary>
    Private filterCondition As String
    Private filterString As String
    Private filterStringCond As String
    Private orderString As String
    Private reverseOrderString As String

    Private orderArray As ArrayList

    ''' <summary>
    ''' Stays an empty array, because the query takes no parameters.
    ''' </summary>
    Private fillDataParameters As DbParameter()

    Private rowTemplates As TemplatesDataSet.TemplatesRow

    Private m_RecordCount As Integer
    ''' <summary>
    ''' Per-row buffers: each column is read into one of these together with its IsNull flag before
    ''' the row is built.
    ''' </summary>
    Private m_TemplateID As Integer
    Private m_ContactTypeID As Integer
    Private scmdbuf As String
    Private m_WhereString As String
    Private sWhereSep As String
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

#Region " API declarations "

    ''' <summary>
    ''' The DataStore is built once here and reused by every fill. Init_order_Templates sets the
    ''' default order before the order strings are computed from it.
    ''' </summary>
    Public Sub New()

        ' Create local DataStore instance
        dsDefault = New DataStore(New SqlServer2005Handler, "System.Data.SqlClient", Configuration.ConnectionString, DeklaritTransaction.TransactionSlotName)
        Init_order_Templates()
        orderString = GetOrderString(Me.Order, True)
        reverseOrderString = GetOrderString(Me.Order, False)

    End Sub

    Public Property Transaction() As IDbTransaction
        Get
            Return daCurrentTransaction
        End Get
        Set(ByVal Value As IDbTransaction)
            daCurrentTransaction = Value
        End Set
    End Property

    Public Property Order() As ArrayList
        Get
            Return orderArray
        End Get
        Set(ByVal Value As ArrayList)
            orderArray = Value
        End Set
    End Property

    ''' <summary>
    ''' Each term gets DESC when its own ascending flag differs from AscendingOrder. With the
    ''' default order and True this yields " ORDER BY  TM1.[ContactTypeID],  TM1.[TemplateID]"; with
    ''' False both terms get DESC. An empty list gives an empty string.
    ''' </summary>
    Public Overloads Shared Function GetOrderString(ByVal ListOrder As ArrayList, ByVal AscendingOrder As Boolean) As String

        Dim anOrder As OrderAttribute
        Dim Order As String = ""
        Dim connector As String = ""

        If ListOrder.Count > 0 Then
            connector = " ORDER BY "
        End If

        For Each anOrder In ListOrder
            If anOrder.OrderAttributeAscending = AscendingOrder Then
                Order = Order & connector & " " & anOrder.OrderAttributeString
            Else
                Order = Order & connector & " " & anOrder.OrderAttributeString & " DESC"
            End If
            connector = ", "
        Next

        Return Order

    End Function

    ''' <summary>
    ''' Fixed at Passthrough, because rows are written into the typed table by column name.
    ''' </summary>
    Public Property MissingMappingAction() As MissingMappingAction Implements IDataAdapter.MissingMappingAction
        Get
            Return MissingMappingAction.Passthrough
        End Get
        Set(ByVal Value As MissingMappingAction)
            ' no mapping needed, so this is a no-op
        End Set
    End Property

    Public Property MissingSchemaAction() As MissingSchemaAction Implements IDataAdapter.MissingSchemaAction
        Get
            Return MissingSchemaAction.Ignore
        End Get

        Set(ByVal Value As MissingSchemaAction)
            ' Mapping is predefined, so no schema action is needed.  This, I presume, should be a no-op.
        End Set
    End Property

    ''' <summary>
    ''' A new empty collection on each access, so mappings a caller adds are not kept.
    ''' </summary>
    Public ReadOnly Property TableMappings() As ITableMappingCollection Implements IDataAdapter.TableMappings
        Get
            Dim tblMap As New DataTableMappingCollection()

            Return tblMap
        End Get
    End Property

    ''' <summary>
    ''' Adds no schema; it returns the tables already in the DataSet. An empty DataSet gives an
    ''' empty array, because the upper bound is -1.
    ''' </summary>
    Public Overridable Function FillSchema(ByVal dataSet As DataSet, ByVal schemaType As SchemaType) As DataTable() Implements IDataAdapter.FillSchema

        Dim finalConsolidatedArray(dataSet.Tables.Count - 1) As DataTable
        dataSet.Tables.CopyTo(finalConsolidatedArray, 0)

        Return finalConsolidatedArray ' return the array
    End Function

    Public Overridable Function Update(ByVal dataSet As DataSet) As Integer Implements IDataAdapter.Update
        ' This dataadapter cannot update the database, any attempt to do so should result in an error

        Throw New InvalidOperationException

    End Function

    ''' <summary>
    ''' Returns an empty parameter array, created once and then reused.
    ''' </summary>
    Public Overridable Function GetFillParameters() As IDataParameter() Implements IDataAdapter.GetFillParameters

        If fillDataParameters Is Nothing Then
            Dim factory As DbProviderFactory = DbProviderFactories.GetFactory("System.Data.SqlClient")
            fillDataParameters = New DbParameter() {}
        End If
        Return fillDataParameters
    End Function

    ''' <summary>
    ''' A typed TemplatesDataSet is filled directly; any other DataSet receives a temporary typed
    ''' set that is filled and then merged into it.
    ''' </summary>
    Public Overridable Overloads Function Fill(ByVal dataSet As DataSet) As Integer Implements IDataAdapter.Fill, IdpDefaultSMSMessageDataAdapter.Fill
        dpDefaultSMSMessageSet = TryCast(dataSet, TemplatesDataSet)
        If (Not dpDefaultSMSMessageSet Is Nothing) Then
            Return Fill(dpDefaultSMSMessageSet)
        Else
            dpDefaultSMSMessageSet = New TemplatesDataSet
            Fill(dpDefaultSMSMessageSet)
            dataSet.Merge(dpDefaultSMSMessageSet)
            Return 0
        End If
    End Function

    ''' <summary>
    ''' Same typed-or-merge dispatch, applied to one page.
    ''' </summary>
    Public Overridable Overloads Function FillPage(ByVal dataSet As DataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IdpDefaultSMSMessageDataAdapter.FillPage
        dpDefaultSMSMessageSet = TryCast(dataSet, TemplatesDataSet)
        If (Not dpDefaultSMSMessageSet Is Nothing) Then
            Return FillPage(dpDefaultSMSMessageSet, startRow, maxRows)
        Else
            dpDefaultSMSMessageSet = New TemplatesDataSet
            FillPage(dpDefaultSMSMessageSet, startRow, maxRows)
            dataSet.Merge(dpDefaultSMSMessageSet)
            Return 0
        End If
    End Function

    ''' <summary>
    ''' Full load: executePrivate(0, -1) reads every matching row, because the counter never equals
    ''' -1. Cleanup runs in the Finally even when the query fails, and the method always returns 0.
    ''' </summary>
    Public Overridable Overloads Function Fill(ByVal dataSet As TemplatesDataSet) As Integer Implements IdpDefaultSMSMessageDataAdapter.Fill

        Initialize()

        Try
            connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

            dpDefaultSMSMessageSet = dataSet
            rowTemplates = dpDefaultSMSMessageSet.Templates.NewTemplatesRow()

            ' Nov. 25, 2013: The ordering is dynamic and can be modified
            ' by the user at runtime -> call GetOrderString() at runtime.
            orderString = GetOrderString(Me.Order, True)
            reverseOrderString = GetOrderString(Me.Order, False)

            ' Execute defined CommandText
            executePrivate(0, -1)
        Finally
            Me.Cleanup()
        End Try

        Return 0

    End Function

    ''' <summary>
    ''' startRow is a zero-based number of rows to skip and maxRows is the page size; both pass
    ''' straight to executePrivate.
    ''' </summary>
    Public Overridable Overloads Function FillPage(ByVal dataSet As TemplatesDataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IdpDefaultSMSMessageDataAdapter.FillPage

        Initialize()

        Try
            connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

            dpDefaultSMSMessageSet = dataSet
            rowTemplates = dpDefaultSMSMessageSet.Templates.NewTemplatesRow()

            ' Nov. 25, 2013: The ordering is dynamic and can be modified
            ' by the user at runtime -> call GetOrderString() at runtime.
            orderString = GetOrderString(Me.Order, True)
            reverseOrderString = GetOrderString(Me.Order, False)

            ' Execute defined CommandText
            executePrivate(startRow, maxRows)
        Finally
            Me.Cleanup()
        End Try

        Return 0

    End Function

    ''' <summary>
    ''' Counts the matching rows with the current Filter applied; the store is disposed afterwards.
    ''' </summary>
    Public Overridable Function GetRecordCount() As Integer Implements IdpDefaultSMSMessageDataAdapter.GetRecordCount
        Try
            ' Execute defined CommandText
            Return GetInternalRecordCount()
        Finally
            Me.Cleanup()
        End Try
    End Function

    ''' <summary>
    ''' Runs SELECT COUNT(*) with the same WHERE text as the data query; a DBNull result is read as
    ''' 0.
    ''' </summary>
    Private Function GetInternalRecordCount() As Integer

        connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)

        Dim whereStringDefaultSMSMessage_1 As String = " WHERE " & filterString & "  (TM1.[ContactTypeID] = 3) AND (TM1.[DefaultTemplate] = 1)"

        scmdbuf = "SELECT COUNT(*) FROM [Templates] TM1" & whereStringDefaultSMSMessage_1 & "  "
        cmTemplatesSelect1 = connDefault.GetCommand(scmdbuf, False)
        cmTemplatesSelect1.ErrorMask = cmTemplatesSelect1.ErrorMask Or CType(1, Deklarit.Data.ErrorMask)

        TemplatesSelect1 = cmTemplatesSelect1.FetchData()

        If TemplatesSelect1.IsDBNull(0) Then
            m_RecordCount = 0
        Else
            m_RecordCount = TemplatesSelect1.GetInt32(0)
        End If
        TemplatesSelect1.Close()

        Return m_RecordCount

    End Function

    ''' <summary>
    ''' Builds one of three forms. A negative maxRows selects every row; startRow zero uses TOP
    ''' maxRows; a later page numbers the rows with ROW_NUMBER in the current order and keeps one
    ''' range of them.
    ''' </summary>
    Sub executePrivate(ByVal startRow As Integer, ByVal maxRows As Integer)

        ' filterString is placed verbatim before the fixed conditions; an unset filter is Nothing
        ' and adds nothing to the text.
        m_WhereString = " WHERE " & filterString & "  (TM1.[ContactTypeID] = 3) AND (TM1.[DefaultTemplate] = 1)"

        If maxRows >= 0 Then
            If startRow = 0 Then
                scmdbuf = "SELECT TOP " & maxRows.ToString() & "  " & "TM1.[TemplateID], TM1.[TemplateName], TM1.[MessageSubjectLine], TM1.[ContactTypeID], TM1.[TemplateText], TM1.[DefaultTemplate]" & "  FROM [Templates] TM1" & m_WhereString & "" & orderString & ""
            Else
                If m_WhereString.TrimEnd(" ") = "".TrimEnd(" ") Then
                    sWhereSep = " WHERE "
                Else
                    sWhereSep = " AND "
                End If
                ' ROW_NUMBER starts at 1, so the range kept is startRow + 1 to startRow + maxRows;
                ' for example, startRow 20 and maxRows 10 keep DK_PAGENUM 21 to 30. orderString
                ' supplies the ORDER BY inside OVER, and the default order keeps it non-empty.
                scmdbuf = " SELECT * FROM ( SELECT  TM1.[TemplateID], TM1.[TemplateName], TM1.[MessageSubjectLine], TM1.[ContactTypeID], TM1.[TemplateText], TM1.[DefaultTemplate], ROW_NUMBER() OVER  ( " & orderString & " ) AS DK_PAGENUM   FROM [Templates] TM1 " & m_WhereString & " ) AS DK_PAGE WHERE DK_PAGENUM BETWEEN " & (startRow + 1).ToString() & " AND " & (startRow + maxRows).ToString()
            End If
        Else
            ' Unpaged: every matching row, in the current order.
            scmdbuf = "SELECT TM1.[TemplateID], TM1.[TemplateName], TM1.[MessageSubjectLine], TM1.[ContactTypeID], TM1.[TemplateText], TM1.[DefaultTemplate] FROM [Templates] TM1" & m_WhereString & "" & orderString & " "
        End If

        cmTemplatesSelect2 = connDefault.GetCommand(scmdbuf, False)
        cmTemplatesSelect2.ErrorMask = cmTemplatesSelect2.ErrorMask Or CType(1, Deklarit.Data.ErrorMask)

        TemplatesSelect2 = cmTemplatesSelect2.FetchData()

        Dim icnt As Integer = 0

        ' The current row is read before Read is called, so this depends on FetchData having
        ' positioned the reader and set HasMoreRows. icnt caps the rows at maxRows; with -1 there
        ' is no cap.
        Do While cmTemplatesSelect2.HasMoreRows AndAlso icnt <> maxRows
            m_TemplateID = dsDefault.Db.GetInt32(TemplatesSelect2, 0, m__TemplateIDIsNull)
            m_TemplateName = dsDefault.Db.GetString(TemplatesSelect2, 1, m__TemplateNameIsNull)
            m_MessageSubjectLine = dsDefault.Db.GetString(TemplatesSelect2, 2, m__MessageSubjectLineIsNull)
            m_ContactTypeID = dsDefault.Db.GetInt32(TemplatesSelect2, 3, m__ContactTypeIDIsNull)
            m_TemplateText = dsDefault.Db.GetString(TemplatesSelect2, 4, m__TemplateTextIsNull)
            m_DefaultTemplate = dsDefault.Db.GetBoolean(TemplatesSelect2, 5, m__DefaultTemplateIsNull)
            ' A fresh row for each record. Values are set by column name, and NULL columns become
            ' DBNull through IIf.
            rowTemplates = dpDefaultSMSMessageSet.Templates.NewTemplatesRow()
            rowTemplates("TemplateID") = IIf(m__TemplateIDIsNull, System.Convert.DBNull, m_TemplateID)
            rowTemplates("TemplateName") = IIf(m__TemplateNameIsNull, System.Convert.DBNull, m_TemplateName)
            rowTemplates("MessageSubjectLine") = IIf(m__MessageSubjectLineIsNull, System.Convert.DBNull, m_MessageSubjectLine)
            rowTemplates("ContactTypeID") = IIf(m__ContactTypeIDIsNull, System.Convert.DBNull, m_ContactTypeID)
            rowTemplates("TemplateText") = IIf(m__TemplateTextIsNull, System.Convert.DBNull, m_TemplateText)
            rowTemplates("DefaultTemplate") = IIf(m__DefaultTemplateIsNull, System.Convert.DBNull, m_DefaultTemplate)
            Me.AddRowTemplates()
            icnt += 1
            cmTemplatesSelect2.HasMoreRows = TemplatesSelect2.Read
        Loop
        TemplatesSelect2.Close()

        ' The DataStore is disposed here, and again by the caller's Finally.
        Me.Cleanup()

    End Sub

    Protected Sub Cleanup()
        dsDefault.Dispose()
    End Sub

    ''' <summary>
    ''' AcceptChanges leaves the added row Unchanged, so the table shows no pending inserts after a
    ''' fill.
    ''' </summary>
    Private Sub AddRowTemplates()

        dpDefaultSMSMessageSet.Templates.AddTemplatesRow(rowTemplates)
        rowTemplates.AcceptChanges()

    End Sub

    ''' <summary>
    ''' Setting Filter stores the raw text and its converted form together; both the count query and
    ''' the data query read the converted form.
    ''' </summary>
    Public Property Filter() As String Implements IdpDefaultSMSMessageDataAdapter.Filter
        Get
            Return filterCondition
        End Get
        Set(ByVal Value As String)
            filterCondition = Value
            filterString = QueryHelper.AddFilterString(filterCondition)
        End Set
    End Property

    ''' <summary>
    ''' Default order, ContactTypeID then TemplateID, both ascending; a caller can replace Order
    ''' before a fill, because each fill rebuilds the order strings.
    ''' </summary>
    Private Sub Init_order_Templates()

        Order = New ArrayList
        Order.Add(New OrderAttribute(Attribute.ContactTypeID, True))
        Order.Add(New OrderAttribute(Attribute.TemplateID, True))

    End Sub

    ''' <summary>
    ''' Indexed by Attribute value, so this order must match the enum members exactly.
    ''' </summary>
    Private Shared attributeNames As String() = { _
        "TM1.[TemplateID]", _
        "TM1.[TemplateName]", _
        "TM1.[MessageSubjectLine]", _
        "TM1.[ContactTypeID]", _
        "TM1.[TemplateText]", _
        "TM1.[DefaultTemplate]"}

    Public Shared Function GetAttributeName(ByVal attribute As Attribute) As String
        Return attributeNames(attribute)
    End Function
#End Region

#Region " private methods "

    ''' <summary>
    ''' Resets the query text and per-row buffers before each fill, and adopts the transaction
    ''' stored in the thread's named data slot when no Transaction has been assigned.
    ''' </summary>
    Private Sub Initialize()
        resourceManager = Deklarit.Utils.ResourceManager.Instance
        resourceManagerTables = New System.Resources.ResourceManager("Tables", System.Reflection.Assembly.GetExecutingAssembly())
        scmdbuf = ""
        m_WhereString = ""
        m_RecordCount = 0
        sWhereSep = ""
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
        If Transaction Is Nothing Then
            Transaction = CType(System.Threading.Thread.GetData(System.Threading.Thread.GetNamedDataSlot(DeklaritTransaction.TransactionSlotName)), IDbTransaction)
        End If
    End Sub

#End Region

#Region " datastore declarations "
    Private dsDefault As DataStore
    Private resourceManager As System.Resources.ResourceManager
    Private resourceManagerTables As System.Resources.ResourceManager

    Private connDefault As ReadWriteConnection

    ' Declare ReadWriteCommand objects for: TemplatesSelect1, TemplatesSelect2
    Private cmTemplatesSelect1 As ReadWriteCommand
    Private TemplatesSelect1 As IDataReader
    Private cmTemplatesSelect2 As ReadWriteCommand
    Private TemplatesSelect2 As IDataReader
#End Region

    ''' <summary>
    ''' One ORDER BY term; its column text is resolved once, at construction, from attributeNames by
    ''' enum position.
    ''' </summary>
    Public Class OrderAttribute
        Public OrderAttributeName As Attribute
        Public OrderAttributeAscending As Boolean
        Public OrderAttributeString As String

        Public Sub New(ByVal attributeName As Attribute, ByVal ascending As Boolean)
            OrderAttributeName = attributeName
            OrderAttributeAscending = ascending
            OrderAttributeString = attributeNames(OrderAttributeName)
        End Sub

        Public Sub New(ByVal attributeName As Attribute)
            OrderAttributeName = attributeName
            OrderAttributeAscending = True
            OrderAttributeString = attributeNames(OrderAttributeName)
        End Sub
    End Class

    ''' <summary>
    ''' Each value indexes attributeNames, so members must stay in the same order as that array.
    ''' </summary>
    Public Enum Attribute As Integer
        TemplateID
        TemplateName
        MessageSubjectLine
        ContactTypeID
        TemplateText
        DefaultTemplate
    End Enum

End Class

End Namespace


' end of generated source code
