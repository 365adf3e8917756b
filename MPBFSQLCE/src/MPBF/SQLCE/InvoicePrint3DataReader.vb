' Opens a forward-only reader over the addresses of one client that have a matching address type,
' postcode and, through the postcode's StateID, state region. Order (ClientGUID ascending unless
' replaced) and Filter are only stored until Open, which composes them into the SQL, so both must
' be set first. Each Open releases any earlier reader, connection and store before building new
' ones. Dispose, or Close, releases the reader, then the connection, then the store. The code
' compiles only when CONFIG is "SqlCe".
#If CONFIG = "SqlCe" Then

Imports Deklarit
Imports Deklarit.Data

Imports System.Data.SqlServerCe

Namespace MPBF.SQLCE

Public Class InvoicePrint3DataReader
    Implements IDisposable

    Public Enum Attribute
        ClientGUID
        PostcodeGUID
        AddressTypeGUID
        AddressGUID
        AddressLine1
        AddressLine2
        AddressType
        Postcode
        Suburb
        StateID
        StateRegion
    End Enum

    ''' <summary>
    ''' One sort key. Its column text is looked up once, at construction, so the SQL fragment stays
    ''' fixed for the life of the object.
    ''' </summary>
    Public Class OrderAttribute
        Public OrderAttributeName As Attribute
        Public OrderAttributeAscending As Boolean
        Public OrderAttributeString As String

        Public Sub New(ByVal orderAttributeName As Attribute, ByVal orderAttributeAscending As Boolean)
            Me.OrderAttributeName = orderAttributeName
            Me.OrderAttributeAscending = orderAttributeAscending
            Me.OrderAttributeString = attributeNames(Me.OrderAttributeName)
        End Sub

        ''' <summary>
        ''' Ascending is used when no direction is given.
        ''' </summary>
        Public Sub New(ByVal orderAttributeName As Attribute)
            Me.OrderAttributeName = orderAttributeName
            Me.OrderAttributeAscending = True
            Me.OrderAttributeString = attributeNames(Me.OrderAttributeName)
        End Sub

    End Class

    ''' <summary>
    ''' filterCondition keeps the text given to Filter. filterString is the form QueryHelper derives
    ''' from it, which is spliced into the WHERE clause.
    ''' </summary>
    Private filterCondition As String
    Private filterString As String
    Private filterStringCond As String

    Private orderString As String
    Private reverseOrderString As String
    Private orderArray As ArrayList

    Private scmdbuf As String
    Private m_WhereString As String
    ''' <summary>
    ''' Guards Dispose so that repeated Dispose or Close calls release resources only once.
    ''' Initialize clears it for the next Open.
    ''' </summary>
    Private m_Disposed As Boolean


    Private dsDefault As DataStore
    Private connDefault As Deklarit.Data.ReadWriteConnection


    ''' <summary>
    ''' Indexed by the Attribute enum's values, so entries must stay in the enum's order. The T1 to
    ''' T4 aliases are the ones in Open's FROM clause.
    ''' </summary>
    Private Shared attributeNames As String() = New String() {"T1.[ClientGUID]", "T1.[PostcodeGUID]", "T1.[AddressTypeGUID]", "T1.[AddressGUID]", "T1.[AddressLine1]", "T1.[AddressLine2]", "T2.[AddressType]", "T3.[Postcode]", "T3.[Suburb]", "T3.[StateID]", "T4.[StateRegion]"}

#Region " Constructors "

    Public Sub New()
        MyBase.New()
        Init_order_Address()
        orderString = GetOrderString(Order, True)
        reverseOrderString = GetOrderString(Order, False)

    End Sub
#End Region
    Dim cmAddressSelect3 As Deklarit.Data.ReadWriteCommand
    Dim AddressSelect3 As IDataReader

    Private Sub init_reader()
        ' An earlier Open's reader, connection and store are released first. Initialize then
        ' clears the disposed flag, so a later Dispose runs again.
        If dsDefault IsNot Nothing Then Dispose()
        Initialize()
        ' Rebuilt here so that changes made to Order after construction take effect on the next
        ' Open.
        orderString = GetOrderString(Order, True)
        reverseOrderString = GetOrderString(Order, False)
        dsDefault = New DataStore(New SqlCeHandler, Configuration.ConnectionString, DeklaritTransaction.TransactionSlotName)
        m_Disposed = False
    End Sub

    Public Function Open(ByVal clientGUID As Guid) As IDataReader

        init_reader()
        connDefault = dsDefault.GetReadWriteConnection

        ' Filter text goes ahead of the client condition. The client value itself is bound as a
        ' parameter, not placed in the text.
        m_WhereString = " WHERE " & filterString & "  T1.[ClientGUID] = ?"

        scmdbuf = "SELECT T1.[ClientGUID], T1.[PostcodeGUID], T1.[AddressTypeGUID], T1.[AddressGUID], T1.[AddressLine1], T1.[AddressLine2], T2.[AddressType], T3.[Postcode], T3.[Suburb], T3.[StateID], T4.[StateRegion] FROM ((([Address] T1 INNER JOIN [AddressType] T2 ON T2.[AddressTypeGUID] = T1.[AddressTypeGUID]) INNER JOIN [Postcode] T3 ON T3.[PostcodeGUID] = T1.[PostcodeGUID]) INNER JOIN [StateRegion] T4 ON T4.[StateID] = T3.[StateID])" & m_WhereString & " " & orderString & "  "
        cmAddressSelect3 = connDefault.GetNewCommand(scmdbuf, False)
        ' The parameter is added only when the command comes back without one, so a command that
        ' already carries it is not given a second.
        If cmAddressSelect3.IDbCommand.Parameters.Count = 0 Then
            cmAddressSelect3.IDbCommand.Parameters.Add(New SqlCeParameter("ClientGUID", SqlDbType.UniqueIdentifier))
        End If
        cmAddressSelect3.SetParameter(0, clientGUID)
        cmAddressSelect3.ErrorMask = cmAddressSelect3.ErrorMask Or Deklarit.Data.ErrorMask.NoRecordOnFetch
        ' With CloseConnection, closing the returned reader also closes its connection. The caller
        ' uses the reader until Dispose.
        AddressSelect3 = cmAddressSelect3.ExecuteReader(CommandBehavior.CloseConnection)

        Return AddressSelect3

    End Function

    ''' <summary>
    ''' The nested Finally blocks make each release step run even if the one before it throws:
    ''' reader, then connection, then data store.
    ''' </summary>
    Public Sub Dispose() Implements System.IDisposable.Dispose
        If Not m_Disposed Then
            m_Disposed = True
            Try
                If AddressSelect3 IsNot Nothing Then AddressSelect3.Close()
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

#Region " Order "

    Public Property Order() As ArrayList
        Get
            Return Me.orderArray
        End Get
        Set(ByVal Value As ArrayList)
            Me.orderArray = Value
        End Set
    End Property


    ''' <summary>
    ''' Builds the ORDER BY clause, or an empty string for an empty list; a Nothing list throws.
    ''' Keys whose direction equals AscendingOrder are written plain, and the others get DESC.
    ''' Example: ClientGUID ascending plus Suburb descending gives " ORDER BY  T1.[ClientGUID],
    ''' T3.[Suburb] DESC" for True and " ORDER BY  T1.[ClientGUID] DESC,  T3.[Suburb]" for False.
    ''' Each item must be this class's OrderAttribute, or the cast throws.
    ''' </summary>
    Public Shared Function GetOrderString(ByVal ListOrder As ArrayList, ByVal AscendingOrder As Boolean) As String
        Dim Result As String = ""

        Dim Attrib As OrderAttribute
        Dim Separator As String = ""

        If ListOrder.Count > 0 Then
            Separator = " ORDER BY "
        End If

        Dim myEnum As System.Collections.IEnumerator = ListOrder.GetEnumerator()
        While myEnum.MoveNext()
            Attrib = CType(myEnum.Current, OrderAttribute)
            If Attrib.OrderAttributeAscending = AscendingOrder Then
                Result = Result & Separator & " " & Attrib.OrderAttributeString
            Else
                Result = Result & Separator & " " & Attrib.OrderAttributeString & " DESC"
            End If
            Separator = ", "
        End While

        Return Result
    End Function
#End Region

#Region " Filter "
    ''' <summary>
    ''' Setting Filter also recomputes filterString. It affects only readers opened afterwards.
    ''' </summary>
    Public Property Filter() As String
        Get
            Return Me.filterCondition
        End Get
        Set(ByVal Value As String)
            Me.filterCondition = Value
            Me.filterString = QueryHelper.AddFilterString(filterCondition)
        End Set
    End Property

#End Region

#Region " Initialize Orders "

    Private Sub Init_order_Address()
        Order = New ArrayList
        Order.Add(New OrderAttribute(Attribute.ClientGUID, True))
    End Sub

#End Region

#Region " Attribute Names "

    Public Shared Function GetAttributeName(ByVal attribute As Attribute) As String
        Return attributeNames(attribute)
    End Function

#End Region

#Region " Dispose "


    ''' <summary>
    ''' Disposes only the data store. Dispose closes the reader and connection before this runs.
    ''' </summary>
    Protected Sub Cleanup()
        If dsDefault IsNot Nothing Then dsDefault.Dispose()
    End Sub
#End Region

#Region " Initialize Instance Variables "

    Private Sub Initialize()
        m_Disposed = False
        scmdbuf = ""
        m_WhereString = ""
    End Sub

#End Region

End Class

End Namespace
#End If
