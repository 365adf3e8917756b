Imports System.Data.SqlServerCe
Imports Deklarit.Utils
Imports Deklarit.Data
Namespace MPBF.SQLCE
    ''' <summary>
    ''' Enumerates the attributes available through this data reader
    ''' </summary>
    ''' <remarks></remarks>
    Public Class dpDefaultEmailMessageDataReader
        Implements IDisposable

#Region " Public Shared Attribute and OrderAttribute enumeration, members and methods "
        ''' <summary>
        ''' Enum values index attributeNames, so both must keep the same order.
        ''' </summary>
        Enum Attribute
            TemplateID
            TemplateName
            MessageSubjectLine
            ContactTypeID
            TemplateText
            DefaultTemplate
        End Enum

        ''' <summary>
        ''' The names are unqualified because Open reads only the Templates table.
        ''' </summary>
        Private Shared attributeNames() As String = {"[TemplateID]", "[TemplateName]", "[MessageSubjectLine]", "[ContactTypeID]", "[TemplateText]", "[DefaultTemplate]"}

        Public Class OrderAttribute
            Public OrderAttributeName As dpDefaultEmailMessageDataReader.Attribute
            Public OrderAttributeAscending As Boolean
            Public OrderAttributeString As String

            Public Sub New(ByVal orderAttributeName As dpDefaultEmailMessageDataReader.Attribute, ByVal orderAttributeAscending As Boolean)
                Me.OrderAttributeName = orderAttributeName
                Me.OrderAttributeAscending = orderAttributeAscending
                ' An Attribute value outside the enum range throws IndexOutOfRangeException.
                OrderAttributeString = dpDefaultEmailMessageDataReader.attributeNames(Me.OrderAttributeName)
            End Sub

            Public Sub New(ByVal orderAttributeName As dpDefaultEmailMessageDataReader.Attribute)
                Me.OrderAttributeName = orderAttributeName
                Me.OrderAttributeAscending = True
                OrderAttributeString = dpDefaultEmailMessageDataReader.attributeNames(Me.OrderAttributeName)
            End Sub
        End Class

#End Region

#Region " Public Methods "
        ''' <summary>
        '''  Return one Templates data Using Old connection
        ''' </summary>
        ''' <remarks></remarks>
        Public Sub New()
            ' The default order is ContactTypeID ascending. All selected rows have ContactTypeID =
            ' 2, so the relative order of rows stays undefined.
            Init_order_Templates()
            Me.orderString = GetOrderString(Order, True)
            Me.reverseOrderString = GetOrderString(Order, False)
        End Sub

        ''' <summary>
        ''' Runs at every Open. It rebuilds the order strings from the current Order and creates a
        ''' new DataStore, which allows reopening after Dispose.
        ''' </summary>
        Private Sub init_reader()
            If dsDefault IsNot Nothing Then Dispose()
            Initialize()
            Me.orderString = GetOrderString(Order, True)
            Me.reverseOrderString = GetOrderString(Order, False)
            dsDefault = New DataStore(New SqlCeHandler, Configuration.ConnectionString, DeklaritTransaction.TransactionSlotName)
            m_Disposed = False
        End Sub

        ''' <summary>
        ''' Set Filter and Order before calling this. Close or Dispose on this object is still
        ''' needed to dispose the data store.
        ''' </summary>
        Public Function Open() As System.Data.IDataReader
            init_reader()
            connDefault = dsDefault.GetReadWriteConnection()
            ' filterString goes directly before the fixed conditions with no separator added here.
            ' An unset Filter leaves Nothing, which & treats as empty.
            m_WhereString = " WHERE " & filterString & "  ([ContactTypeID] = 2) AND ([DefaultTemplate] = 1)"
            ' Reader ordinals 0 to 5 follow this column list and match the Attribute enum order.
            scmdbuf = ("SELECT [TemplateID], [TemplateName], [MessageSubjectLine], [ContactTypeID], [TemplateText], [DefaultTemplate] FROM [Templates]" & m_WhereString & " " & orderString & "  ")
            cmTemplatesSelect3 = connDefault.GetNewCommand(scmdbuf, False)
            cmTemplatesSelect3.ErrorMask = cmTemplatesSelect3.ErrorMask Or ErrorMask.NoInteraction
            ' CloseConnection means that closing the returned reader also closes its connection.
            TemplatesSelect3 = cmTemplatesSelect3.ExecuteReader(CommandBehavior.CloseConnection)
            Return TemplatesSelect3
        End Function

        ''' <summary>
        ''' End of life
        ''' </summary>
        ''' <remarks></remarks>
        Public Sub Dispose() Implements IDisposable.Dispose
            ' Repeated Dispose or Close calls are no-ops until the next Open. The reader and
            ' connection fields are only assigned by Open, so those still Nothing are skipped.
            If Not m_Disposed Then
                m_Disposed = True
                ' The nested Finally blocks make sure a failure while closing the reader or the
                ' connection still lets the later steps run.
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

        ''' <summary>
        ''' Clean up data store and call dataset close.
        ''' </summary>
        ''' <remarks></remarks>
        Public Sub Close()
            Dispose()

        End Sub
#End Region

#Region " Order by clause attributes "

        Private orderArray As System.Collections.ArrayList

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

        ''' <summary>
        ''' Translates and ArrayList of OrderAttribute that defines the
        ''' order a SELECT statement is to return rows to an order by
        ''' string for SQL
        ''' </summary>
        ''' <param name="ListOrder">The ArrayList of OrderAttribute
        ''' to be used for the SELECT statement
        ''' </param>
        ''' <param name="AscendingOrder">a Boolean value that is true if 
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

            ' Nothing or an empty list produces no ORDER BY.
            If ListOrder Is Nothing Then
                Return orderAttributesString
            End If
            If ListOrder.Count > 0 Then
                orderByString = " ORDER BY "
            End If
            ' Elements must be this class's own OrderAttribute, or the For Each cast fails.
            For Each orderElement In ListOrder
                ' DESC is added when an element's flag differs from AscendingOrder, so passing
                ' False reverses every term.
                If orderElement.OrderAttributeAscending = AscendingOrder Then
                orderAttributesString = orderAttributesString & orderByString & " " & orderElement.OrderAttributeString
                Else
                    orderAttributesString = orderAttributesString & orderByString & " " & orderElement.OrderAttributeString & " DESC"
                End If
                orderByString = ", "
            Next

            Return orderAttributesString
        End Function
#End Region

#Region " Filter clause attributes "

        Private filterCondition As String

        Private filterString As String

        Private filterStringCond As String

        Private orderString As String

        Private reverseOrderString As String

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
        Public Property Filter() As String

            Get
                Return filterCondition
            End Get
            Set(ByVal Value As String)
                filterCondition = Value
                ' filterString is read when Open builds the query, so a change has no effect on a
                ' reader that is already open.
                filterString = Deklarit.Data.QueryHelper.AddFilterString(filterCondition)
            End Set

        End Property

#End Region '  " 'Filter clause attributes "

#Region " Pre-defined order_Templates "
        Private Sub Init_order_Templates()
            Order = New System.Collections.ArrayList
            Order.Add(New OrderAttribute(Attribute.ContactTypeID, True))
        End Sub
#End Region

#Region " Public Shared GetAttributeName Function "

        Public Shared Function GetAttributeName(ByVal attribute As Attribute) As String
            Return attributeNames(attribute)
        End Function
#End Region

#Region " General Select Data Adapter Code "
        Protected Sub Cleanup()
            ' Disposes the DataStore created by init_reader for the current Open.
            If dsDefault IsNot Nothing Then dsDefault.Dispose()
        End Sub

        Private Sub Initialize()
            m_Disposed = False
            scmdbuf = ""
            m_WhereString = ""
        End Sub

        Dim scmdbuf As String

        Dim m_WhereString As String

        Dim m_Disposed As Boolean

        Private dsDefault As DataStore
        Private connDefault As ReadWriteConnection
        Dim cmTemplatesSelect3 As ReadWriteCommand
        Dim TemplatesSelect3 As IDataReader
#End Region

    End Class
End Namespace
