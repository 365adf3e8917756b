Imports System.Data.SqlServerCe
Imports Deklarit.Utils
Imports Deklarit.Data
Namespace MPBF.SQLCE
    ''' <summary>
    ''' Enumerates the attributes available through this data reader
    ''' </summary>
    ''' <remarks></remarks>
    Public Class dpDASSDataReader
        Implements IDisposable

#Region " Public Shared Attribute and OrderAttribute enumeration, members and methods "
        ''' <summary>
        ''' Each enum value is used as an index into attributeNames, so members and array entries
        ''' must stay in the same order. A new member needs a matching entry at the same position.
        ''' </summary>
        Enum Attribute
            ClientGUID
            AppointmentDate
            CNumeric61
            CNumeric62
            CNumeric63
            CNumeric64
            CNumeric65
            CNumeric66
        End Enum

        ''' <summary>
        ''' The T1 and T2 prefixes must match the table aliases in the FROM clause built by Open.
        ''' Renaming an alias there means renaming it here.
        ''' </summary>
        Private Shared attributeNames() As String = {"T2.[ClientGUID]", "T2.[AppointmentDate]", "T1.[CNumeric61]", "T1.[CNumeric62]", "T1.[CNumeric63]", "T1.[CNumeric64]", "T1.[CNumeric65]", "T1.[CNumeric66]"}

        ''' <summary>
        ''' One ORDER BY term. The SQL text is looked up once in the constructor, so assigning
        ''' OrderAttributeName afterwards does not change OrderAttributeString.
        ''' </summary>
        Public Class OrderAttribute
            Public OrderAttributeName As dpDASSDataReader.Attribute
            Public OrderAttributeAscending As Boolean
            Public OrderAttributeString As String

            Public Sub New(ByVal orderAttributeName As dpDASSDataReader.Attribute, ByVal orderAttributeAscending As Boolean)
                Me.OrderAttributeName = orderAttributeName
                Me.OrderAttributeAscending = orderAttributeAscending
                ' An Attribute value outside the enum range throws IndexOutOfRangeException here.
                OrderAttributeString = dpDASSDataReader.attributeNames(Me.OrderAttributeName)
            End Sub

            Public Sub New(ByVal orderAttributeName As dpDASSDataReader.Attribute)
                Me.OrderAttributeName = orderAttributeName
                Me.OrderAttributeAscending = True
                OrderAttributeString = dpDASSDataReader.attributeNames(Me.OrderAttributeName)
            End Sub
        End Class

#End Region

#Region " Public Methods "
        ''' <summary>
        '''  Return one Consultation data Using Old connection
        ''' </summary>
        ''' <remarks></remarks>
        Public Sub New()
            ' Order starts empty, so unless the caller adds terms the query has no ORDER BY and
            ' row order is undefined.
            Init_order_Consultation()
            Me.orderString = GetOrderString(Order, True)
            Me.reverseOrderString = GetOrderString(Order, False)
        End Sub

        ''' <summary>
        ''' Runs at every Open. The order strings are rebuilt from the current Order, and a new
        ''' DataStore replaces the old one. This lets Order changes made after construction apply,
        ''' and lets the object be opened again after Dispose.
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
        ''' Set Filter and Order before calling this. Closing the returned reader releases its
        ''' connection, but Close or Dispose on this object is still needed to dispose the data
        ''' store.
        ''' </summary>
        Public Function Open(ByVal clientGUID As Guid) As System.Data.IDataReader
            init_reader()
            connDefault = dsDefault.GetReadWriteConnection()
            ' filterString goes directly before the fixed client condition, and no separator is
            ' added here. While Filter is unset, filterString is Nothing, which & treats as empty,
            ' so only the client condition remains.
            m_WhereString = " WHERE " & filterString & "  T2.[ClientGUID] = ?"
            ' Reader ordinals follow this SELECT list, not the Attribute enum. Ordinal 0 is
            ' ConsultationGUID, 1 ClientGUID, 2 AppointmentDate, 3 to 8 CNumeric61 to CNumeric66,
            ' and 9 AppointmentGUID. The INNER JOIN leaves out consultations that have no matching
            ' appointment row.
            scmdbuf = ("SELECT T1.[ConsultationGUID], T2.[ClientGUID], T2.[AppointmentDate], T1.[CNumeric61], T1.[CNumeric62], T1.[CNumeric63], T1.[CNumeric64], T1.[CNumeric65], T1.[CNumeric66], T1.[AppointmentGUID] FROM ([Consultation] T1 INNER JOIN [Appointments] T2 ON T2.[AppointmentGUID] = T1.[AppointmentGUID])" & m_WhereString & " " & orderString & "  ")
            cmConsultationSelect3 = connDefault.GetNewCommand(scmdbuf, False)
            ' A parameter is added only when the command has none. Otherwise the command's
            ' existing first parameter receives the value below.
            If cmConsultationSelect3.IDbCommand.Parameters.Count = 0 Then
                cmConsultationSelect3.IDbCommand.Parameters.Add(New SqlCeParameter("ClientGUID", SqlDbType.UniqueIdentifier))
            End If
            ' Binds the GUID to the single positional ? placeholder.
            cmConsultationSelect3.SetParameter(0, clientGUID)
            cmConsultationSelect3.ErrorMask = cmConsultationSelect3.ErrorMask Or ErrorMask.NoInteraction
            ' CloseConnection means that closing the returned reader also closes its connection.
            ConsultationSelect3 = cmConsultationSelect3.ExecuteReader(CommandBehavior.CloseConnection)
            Return ConsultationSelect3
        End Function

        ''' <summary>
        ''' End of life
        ''' </summary>
        ''' <remarks></remarks>
        Public Sub Dispose() Implements IDisposable.Dispose
            ' The flag turns repeated Dispose or Close calls into no-ops until the next Open
            ' resets it. The reader and connection fields are only assigned by Open, so those still
            ' Nothing are skipped. Open releases the reader of a previous Open first.
            If Not m_Disposed Then
                m_Disposed = True
                ' The nested Finally blocks keep the chain going: a throw while closing the reader
                ' still closes the connection, and a throw there still disposes the data store.
                Try
                    If ConsultationSelect3 IsNot Nothing Then ConsultationSelect3.Close()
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

            ' ListOrder must not be Nothing, because Count is read without a check. An empty list
            ' returns an empty string, so no ORDER BY is added.
            If ListOrder.Count > 0 Then
                orderByString = " ORDER BY "
            End If
            ' Every element must be this class's own OrderAttribute. An OrderAttribute from
            ' another reader or adapter fails the cast in For Each.
            For Each orderElement In ListOrder
                ' DESC is added only when an element's flag differs from AscendingOrder. For
                ' example, A ascending and B descending give " ORDER BY  A,  B DESC" for True and
                ' " ORDER BY  A DESC,  B" for False.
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
                ' filterString is read when Open builds the query. Changing Filter while a reader
                ' is open does not affect that reader.
                filterString = Deklarit.Data.QueryHelper.AddFilterString(filterCondition)
            End Set

        End Property

#End Region '  " Filter clause attributes "

#Region " Pre-defined order_Consultation "
        Private Sub Init_order_Consultation()
            Order = New System.Collections.ArrayList
        End Sub
#End Region

#Region " Public Shared GetAttributeName Function "

        Public Shared Function GetAttributeName(ByVal attribute As Attribute) As String
            Return attributeNames(attribute)
        End Function
#End Region

#Region " General Select Data Adapter Code "
        Protected Sub Cleanup()
            ' Disposes the DataStore that init_reader created for the current Open.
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
        Dim cmConsultationSelect3 As ReadWriteCommand
        Dim ConsultationSelect3 As IDataReader
#End Region


    End Class
End Namespace
