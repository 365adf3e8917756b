' Builds and runs one parameterized SQL Server CE query that returns one client's addresses,
' joined with postcode, state region and client name columns, and hands the caller an open data
' reader over the rows. Callers may set Order to a list of OrderAttribute items and set Filter
' before calling Open. Each Open releases the reader, connection and data store left by an earlier
' Open, then rebuilds the ORDER BY text from Order. Dispose, also reached through Close, closes
' the reader, then the connection, then disposes the data store, and each later step still runs if
' an earlier one throws.
Option Strict On

Imports System
Imports System.Data
Imports System.Collections

Imports Deklarit.Data

Namespace MPBF.SQLCE

Public Class dpClientAddressDataReader
    Implements IDisposable

    Private filterCondition As String
    Private filterString As String
    Private filterStringCond As String
    Private orderString As String
    Private reverseOrderString As String
    Private orderArray As ArrayList
    Private scmdbuf As String
    Private m_WhereString As String
    ''' <summary>
    ''' Indexed by the Attribute value, so the enum order must match this array; for example,
    ''' Attribute.Suburb is 8 and maps to "T2.[Suburb]".
    ''' </summary>
    Private Shared attributeNames() As String = New String() _
                {"T1.[ClientGUID]", "T4.[FriendlyClientID]", "T4.[FirstName]", "T4.[LastName]", "T1.[AddressGUID]", "T1.[AddressLine1]", "T1.[AddressLine2]", "T1.[PostcodeGUID]", "T2.[Suburb]", "T2.[Postcode]", "T2.[StateID]", "T3.[StateRegion]", "T4.[PreferredName]"}
    Public Enum Attribute
        ClientGUID
        FriendlyClientID
        FirstName
        LastName
        AddressGUID
        AddressLine1
        AddressLine2
        PostcodeGUID
        Suburb
        Postcode
        StateID
        StateRegion
        PreferredName
    End Enum
    ''' <summary>
    ''' One sort key, whose column text is looked up from attributeNames when it is constructed.
    ''' </summary>
    Public Class OrderAttribute
        Public OrderAttributeName As Attribute
        Public OrderAttributeAscending As Boolean
        Public OrderAttributeString As String

        Public Sub New(ByVal orderAttributeName As Attribute, ByVal orderAttributeAscending As Boolean)
            Me.OrderAttributeName = orderAttributeName
            Me.OrderAttributeAscending = orderAttributeAscending
            Me.OrderAttributeString = attributeNames(CInt(Me.OrderAttributeName))
        End Sub

        ''' <summary>
        ''' Defaults to ascending.
        ''' </summary>
        Public Sub New(ByVal orderAttributeName As Attribute)
            Me.OrderAttributeName = orderAttributeName
            Me.OrderAttributeAscending = True
            Me.OrderAttributeString = attributeNames(CInt(Me.OrderAttributeName))
        End Sub
    End Class

    ''' <summary>
    ''' Order starts empty, so both order strings start as "".
    ''' </summary>
    Public Sub New()
        Init_order_Address()

        Me.orderString = GetOrderString(Me.Order, True)
        Me.reverseOrderString = GetOrderString(Me.Order, False)

    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Repeat calls do nothing until init_reader clears the flag again.
        If Not m_Disposed Then
            m_Disposed = True
            Try
                If AddressSelect3 IsNot Nothing Then AddressSelect3.Close()
            Finally
                Try
                    If connDefault IsNot Nothing Then connDefault.Close()
                Finally
                    Me.Cleanup()
                End Try
            End Try
        End If
    End Sub

    Public Sub Close()
        Dispose()
    End Sub

    Public Property Order() As ArrayList
        Get
            Return (orderArray)
        End Get

        Set(ByVal Value As ArrayList)
            orderArray = Value
        End Set

    End Property

    ''' <summary>
    ''' Every list item must be an OrderAttribute. Nothing in the list gives "". Keys whose flag
    ''' equals AscendingOrder are written plain and the others get DESC, so passing False reverses
    ''' every key. For example, FirstName ascending and LastName descending give " ORDER BY
    ''' T4.[FirstName],  T4.[LastName] DESC" for True and " ORDER BY  T4.[FirstName] DESC,
    ''' T4.[LastName]" for False.
    ''' </summary>
    Public Shared Function GetOrderString(ByVal ListOrder As ArrayList, ByVal AscendingOrder As Boolean) As String
        Dim de As OrderAttribute
        Dim oString As String = ""
        Dim sep As String = ""

        If ListOrder.Count > 0 Then
            sep = " ORDER BY "
        End If

        For Each de In ListOrder
            If de.OrderAttributeAscending = AscendingOrder Then
                oString = oString & sep & " " & de.OrderAttributeString
            Else
                oString = oString & sep & " " & de.OrderAttributeString & " DESC"
            End If
            sep = ", "
        Next

        Return (oString)
    End Function

    ''' <summary>
    ''' The setter caches both derived strings. Open reads only filterStringCond, placing it before
    ''' the ClientGUID condition.
    ''' </summary>
    Public Property Filter() As String
        Get
            Return (filterCondition)
        End Get

        Set(ByVal Value As String)
            filterCondition = Value
            filterString = QueryHelper.GetFilterString(filterCondition)
            filterStringCond = QueryHelper.AddFilterString(filterCondition)
        End Set

    End Property

    Private Sub Init_order_Address()
        Me.Order = New ArrayList()
    End Sub

    Public Shared Function GetAttributeName(ByVal attribute As Attribute) As String
        Return (attributeNames(CInt(attribute)))
    End Function

    Dim AddressSelect3 As System.Data.IDataReader
    Dim cmAddressSelect3 As ReadWriteCommand
    Dim dsDefault As DataStore
    Dim connDefault As ReadWriteConnection

    ''' <summary>
    ''' Each call replaces the reader, command, connection and data store from any earlier call.
    ''' </summary>
    Public Function Open(ByVal clientGUID As Guid) As System.Data.IDataReader

        init_reader()

        connDefault = dsDefault.GetReadWriteConnection()
        ' The ? placeholder is bound by position to the single parameter added below.
        m_WhereString = " WHERE " & Me.filterStringCond & "  T1.[ClientGUID] = ?"

        ' The LEFT JOIN keeps addresses with no Client row and returns null client columns for
        ' them. The INNER JOINs drop addresses whose postcode or state has no match. An unset
        ' filter adds nothing, because & treats Nothing as "".
        scmdbuf = "SELECT T1.[ClientGUID], T4.[FriendlyClientID], T4.[FirstName], T4.[LastName], T1.[AddressGUID], T1.[AddressLine1], T1.[AddressLine2], T1.[PostcodeGUID], T2.[Suburb], T2.[Postcode], T2.[StateID], T3.[StateRegion], T4.[PreferredName] FROM ((([Address] T1 INNER JOIN [Postcode] T2 ON T2.[PostcodeGUID] = T1.[PostcodeGUID]) INNER JOIN [StateRegion] T3 ON T3.[StateID] = T2.[StateID]) LEFT JOIN [Client] T4 ON T4.[ClientGUID] = T1.[ClientGUID])" & m_WhereString & " " & Me.orderString & "  "

        cmAddressSelect3 = connDefault.GetNewCommand(scmdbuf, False)
        cmAddressSelect3.IDbCommand.Parameters.Add(New System.Data.SqlServerCe.SqlCeParameter("ClientGUID", SqlDbType.UniqueIdentifier))
        cmAddressSelect3.SetParameter(0, clientGUID)

        ' Or keeps any flags already set in the mask.
        cmAddressSelect3.ErrorMask = cmAddressSelect3.ErrorMask Or ErrorMask.NotFoundNoError

        ' With CloseConnection, closing the returned reader also closes the connection. Dispose
        ' still closes connDefault and disposes the data store.
        AddressSelect3 = cmAddressSelect3.ExecuteReader(System.Data.CommandBehavior.CloseConnection)
        Return (AddressSelect3)

    End Function

    ''' <summary>
    ''' Dispose sets m_Disposed to True, so it is reset below; otherwise a later Dispose would skip
    ''' releasing the new data store. The order strings are recomputed so that an Order assigned
    ''' after construction takes effect. Setting Order to Nothing makes this throw.
    ''' </summary>
    Private Sub init_reader()
        If dsDefault IsNot Nothing Then Dispose()
        Initialize()

        Me.orderString = GetOrderString(Me.Order, True)
        Me.reverseOrderString = GetOrderString(Me.Order, False)

        dsDefault = New DataStore(New SqlCeHandler(), Configuration.ConnectionString, DeklaritTransaction.TransactionSlotName)

        m_Disposed = False

    End Sub

    Private m_Disposed As Boolean

    ''' <summary>
    ''' Disposes only the data store. The reader and connection are closed by Dispose before this
    ''' runs.
    ''' </summary>
    Protected Sub Cleanup()
        If dsDefault IsNot Nothing Then dsDefault.Dispose()
    End Sub

    Private Sub Initialize()
        m_Disposed = False
        scmdbuf = ""
        m_WhereString = ""

    End Sub

End Class
End Namespace
