' Opens a forward-only reader over default email templates, meaning Templates rows with
' ContactTypeID 2 and DefaultTemplate set, with an optional caller filter. Open releases anything
' left from an earlier Open, then builds a new DataStore and connection. It composes the SELECT
' from the filter fragment, the fixed conditions and the ORDER BY text from Order, and returns the
' reader. Close or Dispose then closes the reader, the connection and the store. Filter and Order
' must be set before Open, since the SQL text is built only there.
Imports System.Data.SqlClient
Imports System.Data
Imports Deklarit.Data

Namespace MPBF.SQL
Public Class dpDefaultEmailMessageDataReader
    Implements IDisposable

    ''' <summary>
    ''' Sort key resolving its SQL column text from attributeNames by enum value, so
    ''' Attribute.TemplateName (1) gives TM1.[TemplateName].
    ''' </summary>
    Public Class OrderAttribute
        Public OrderAttributeName As Attribute
        Public OrderAttributeAscending As Boolean
        Public OrderAttributeString As String

        Public Sub New(ByVal orderAttributeName As Attribute, _
                       ByVal orderAttributeAscending As Boolean)
            Me.OrderAttributeName = orderAttributeName
            Me.OrderAttributeAscending = orderAttributeAscending
            Me.OrderAttributeString = attributeNames(OrderAttributeName)
        End Sub

        Public Sub New(ByVal orderAttributeName As Attribute)
            Me.OrderAttributeName = orderAttributeName
            Me.OrderAttributeAscending = True
            Me.OrderAttributeString = attributeNames(OrderAttributeName)
        End Sub
    End Class

    Public Enum Attribute
        TemplateID = 0
        TemplateName = 1
        MessageSubjectLine = 2
        ContactTypeID = 3
        TemplateText = 4
        DefaultTemplate = 5
    End Enum

    Private filterCondition As String
    Private filterString As String
    Private filterStringCond As String
    Private orderString As String
    Private reverseOrderString As String
    Private orderArray As ArrayList
    Private scmdbuf As String
    Private m_WhereString As String
    Private m_Disposed As Boolean

    Dim dsDefault As Deklarit.Data.DataStore
    Dim connDefault As Deklarit.Data.ReadWriteConnection
    Dim cmTemplatesSelect3 As Deklarit.Data.ReadWriteCommand
    Dim TemplatesSelect3 As System.Data.IDataReader

    ''' <summary>
    ''' init_reader rebuilds these order strings on every Open, so Order may change any time before
    ''' Open.
    ''' </summary>
    Sub New()
        Init_order_Templates()
        orderString = GetOrderString(Me.Order, True)
        reverseOrderString = GetOrderString(Me.Order, False)

    End Sub

    Private Sub init_reader()

        Initialize()

        orderString = GetOrderString(Me.Order, True)
        reverseOrderString = GetOrderString(Me.Order, False)

        dsDefault = New Deklarit.Data.DataStore(New Deklarit.Data.SqlServer2005Handler, _
                                          "System.Data.SqlClient", _
                                          SQL.Configuration.ConnectionString, DeklaritTransaction.TransactionSlotName)

        m_Disposed = False
    End Sub


    Public Function Open() As IDataReader
        ' Dispose runs on every Open, even the first, where m_Disposed is False and every resource
        ' is still Nothing. Clearing the two fields afterwards keeps a later Dispose from closing
        ' the previous reader and connection a second time.
        Dispose()
        TemplatesSelect3 = Nothing
        connDefault = Nothing
        init_reader()

        connDefault = dsDefault.GetReadWriteConnection

        ' filterString precedes the fixed conditions with no separator added here; with no Filter
        ' it is Nothing and concatenates as empty.
        m_WhereString = " WHERE " & filterString & "  " & "(TM1.[ContactTypeID] = 2) AND (TM1.[DefaultTemplate] = 1)"

        ' The default order sorts only by ContactTypeID, which the WHERE fixes at 2, so rows
        ' arrive in no guaranteed order unless Order is changed.
        scmdbuf = "SELECT " & "TM1.[TemplateID], TM1.[TemplateName], TM1.[MessageSubjectLine], TM1.[ContactTypeID], TM1.[TemplateText], TM1.[DefaultTemplate]" & " FROM [Templates] TM1" & m_WhereString & " " & orderString & "  "
        Me.cmTemplatesSelect3 = connDefault.GetCommand(scmdbuf, False)
        Me.cmTemplatesSelect3.ErrorMask = cmTemplatesSelect3.ErrorMask Or ErrorMask.NoMoreRows

        ' CloseConnection makes closing the returned reader also close connDefault.
        TemplatesSelect3 = cmTemplatesSelect3.ExecuteReader(CommandBehavior.CloseConnection)

        Return TemplatesSelect3

    End Function

    ''' <summary>
    ''' Nested Finally blocks still close the connection and dispose the store if closing the reader
    ''' throws. m_Disposed turns repeat calls into no-ops until Open resets it through Initialize.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        If Not m_Disposed Then
            m_Disposed = True
            Try
                If TemplatesSelect3 IsNot Nothing Then TemplatesSelect3.Close()
            Finally
                Try
                    If connDefault IsNot Nothing Then connDefault.Close()
                Finally
                    Cleanup()
                End Try
            End Try
        End If
    End Sub

    Public Sub Close()
        Dispose()
    End Sub


#Region "Order Property"

    Public Property Order() As ArrayList
        Get
            Return (orderArray)
        End Get
        Set(ByVal Value As ArrayList)
            orderArray = Value
        End Set
    End Property

#End Region

#Region "GetOrderString Function"
    ''' <summary>
    ''' Builds the ORDER BY clause; True keeps each key's own direction and False flips it. The
    ''' default single ascending ContactTypeID key gives " ORDER BY  TM1.[ContactTypeID]" for True
    ''' and the same with " DESC" for False. An empty list gives an empty string.
    ''' </summary>
    Public Overloads Shared Function GetOrderString(ByVal ListOrder As ArrayList, _
        ByVal AscendingOrder As Boolean) As String

        Dim theString As String = ""
        Dim nextSep As String = ""
        If ListOrder.Count > 0 Then
            nextSep = " ORDER BY "
        End If

        Dim theAttribute As OrderAttribute
        For Each theAttribute In ListOrder

            If theAttribute.OrderAttributeAscending = AscendingOrder Then
                theString = theString & nextSep & " " & theAttribute.OrderAttributeString
            Else
                theString = theString & nextSep & " " & theAttribute.OrderAttributeString & " DESC"
            End If

            nextSep = ", "
        Next

        Return (theString)
    End Function
#End Region

#Region "Filter property for Templates"
    Public Property Filter() As String
        Get
            Return filterCondition
        End Get
        Set(ByVal Value As String)

            filterCondition = Value
            ' Only this derived string reaches the SQL in Open; the raw condition is kept just for
            ' the getter.
            filterString = QueryHelper.AddFilterString(filterCondition)

        End Set
    End Property
#End Region

#Region "Initialize order for TemplatesReader"

    Private Sub Init_order_Templates()
        Me.Order = New ArrayList

        Order.Add(New OrderAttribute(Attribute.ContactTypeID, True))


    End Sub
#End Region

#Region "GetAttributeName Function"
    Public Shared Function GetAttributeName(ByVal attribute As Attribute) As String
        Return (attributeNames(attribute))
    End Function
#End Region

#Region "Cleanup code."

    ''' <summary>
    ''' Disposes only the store; Dispose has already closed the reader and connection before calling
    ''' this.
    ''' </summary>
    Protected Sub Cleanup()
        If dsDefault IsNot Nothing Then dsDefault.Dispose()
    End Sub

#End Region

#Region "Initialize Reader Fields."
    Private Sub Initialize()
        m_Disposed = False
        scmdbuf = ""
        Me.m_WhereString = ""
    End Sub
#End Region


#Region "Reader Properties Attributes"
    ''' <summary>
    ''' Indexed by the Attribute enum values 0 to 5, so the two must stay in the same order.
    ''' </summary>
    Private Shared attributeNames() As String = {"TM1.[TemplateID]", _
                                                "TM1.[TemplateName]", _
                                                "TM1.[MessageSubjectLine]", _
                                                "TM1.[ContactTypeID]", _
                                                "TM1.[TemplateText]", _
                                                "TM1.[DefaultTemplate]"}
#End Region


End Class
End Namespace
