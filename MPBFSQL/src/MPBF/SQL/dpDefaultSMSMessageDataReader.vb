' Opens a forward-only reader over rows of the Templates table whose ContactTypeID is 3 and
' DefaultTemplate is 1, sorted by a configurable list of columns. The constructor installs a
' default sort and builds the ORDER BY text. Open then rebuilds the order text, creates a fresh
' DataStore, assembles the SELECT with any caller filter, and executes it. The caller should set
' Filter and Order before calling Open. Dispose closes the reader, the connection and the
' DataStore, in that order.
Option Strict Off
Imports Deklarit.Data
Imports Deklarit.Session
Imports Deklarit.Utils
Namespace MPBF.SQL
Public Class dpDefaultSMSMessageDataReader
    Implements IDisposable
    Private filterCondition As String
    Private filterString As String
    Private filterStringCond As String
    Private orderString As String
    Private reverseOrderString As String

    Private orderArray As ArrayList
    Public Sub New()

        Init_order_Templates()
        ' Built here for the default order; init_reader rebuilds both strings, so changes made to
        ' Order after construction still reach Open.
        orderString = GetOrderString(Me.Order, True)
        reverseOrderString = GetOrderString(Me.Order, False)
    End Sub


    Private Sub init_reader()
        ' A second Open first releases the DataStore left by the previous call.
        If dsDefault IsNot Nothing Then Dispose()
        Initialize()
        orderString = GetOrderString(Me.Order, True)
        reverseOrderString = GetOrderString(Me.Order, False)
        ' Create local DataStore instance
        dsDefault = New DataStore(New SqlServer2005Handler, "System.Data.SqlClient", Configuration.ConnectionString, DeklaritTransaction.TransactionSlotName)
        m_Disposed = False
    End Sub

    Public Function Open() As System.Data.IDataReader

        init_reader()

        connDefault = dsDefault.GetReadWriteConnection

        ' The converted filter text is placed verbatim in front of the fixed conditions; if Filter
        ' was never set, filterString is Nothing and VB concatenation adds nothing.
        m_WhereString = " WHERE " & filterString & "  (TM1.[ContactTypeID] = 3) AND (TM1.[DefaultTemplate] = 1)"

        scmdbuf = "SELECT TM1.[TemplateID], TM1.[TemplateName], TM1.[MessageSubjectLine], TM1.[ContactTypeID], TM1.[TemplateText], TM1.[DefaultTemplate]" & "" & " FROM [Templates] TM1" & m_WhereString & " " & orderString & "  "
        cmTemplatesSelect3 = connDefault.GetCommand(scmdbuf, False)
        cmTemplatesSelect3.ErrorMask = cmTemplatesSelect3.ErrorMask Or CType(1, Deklarit.Data.ErrorMask)

        ' With CloseConnection, closing the returned reader also closes its connection, so the
        ' caller owns that lifetime.
        TemplatesSelect3 = cmTemplatesSelect3.ExecuteReader(CommandBehavior.CloseConnection)

        Return TemplatesSelect3

    End Function

#Region " IDataAdapter Implementation "
#Region " API declarations "
    Public Sub Dispose() Implements IDisposable.Dispose
        ' The flag is set before any release, so repeated Dispose or Close calls do nothing more.
        If Not m_Disposed Then
            m_Disposed = True

            Try
                If TemplatesSelect3 IsNot Nothing Then TemplatesSelect3.Close()
            Finally
                ' The nested Finally blocks make sure the connection close and Cleanup still run
                ' if closing the reader throws.
                Try
                    ' Close database connection
                    If connDefault IsNot Nothing Then connDefault.Close()
                Finally
                    Cleanup()

                End Try
            End Try

        End If
    End Sub

    Public Sub Close()
        Me.Dispose()
    End Sub

    Public Property Order() As ArrayList
        Get
            Return orderArray
        End Get
        Set(ByVal Value As ArrayList)
            orderArray = Value
        End Set
    End Property

    ''' <summary>
    ''' For a single ContactTypeID ascending entry, True yields " ORDER BY  TM1.[ContactTypeID]" and
    ''' False appends " DESC". Entries after the first are joined with ", ". An empty list returns
    ''' "", and a Nothing list throws on Count.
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
#End Region
    Public Property Filter() As String
        Get
            Return filterCondition
        End Get
        Set(ByVal Value As String)
            filterCondition = Value
            ' The raw condition is kept for the getter, and the QueryHelper result is what Open
            ' splices into the WHERE clause.
            filterString = QueryHelper.AddFilterString(filterCondition)
        End Set
    End Property

    Private Sub Init_order_Templates()

        ' The default sort is ContactTypeID ascending, which replaces any previous list.
        Order = New ArrayList
        Order.Add(New OrderAttribute(Attribute.ContactTypeID, True))

    End Sub

    ''' <summary>
    ''' Entries are indexed by the Attribute enum's integer value, so their order must match the
    ''' enum's declaration order.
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
    Private scmdbuf As String
    Private m_WhereString As String
    Private m_Disposed As Boolean

    Protected Sub Cleanup()
        ' Disposes the store but leaves the reference set, so init_reader still sees it on the
        ' next Open.
        If dsDefault IsNot Nothing Then dsDefault.Dispose()
    End Sub

    Private Sub Initialize()
        m_Disposed = False
        scmdbuf = ""
        m_WhereString = ""
    End Sub
#Region " datastore declarations "
    Private dsDefault As DataStore

    Private connDefault As ReadWriteConnection

    ' Declare ReadWriteCommand objects for: TemplatesSelect3
    Private cmTemplatesSelect3 As ReadWriteCommand
    Private TemplatesSelect3 As IDataReader
#End Region

    Public Class OrderAttribute
        Public OrderAttributeName As Attribute
        Public OrderAttributeAscending As Boolean
        Public OrderAttributeString As String

        ''' <summary>
        ''' The column text is resolved once here, so GetOrderString never consults attributeNames
        ''' again.
        ''' </summary>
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
    ''' Values 0 to 5 are used directly as indexes into attributeNames.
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
