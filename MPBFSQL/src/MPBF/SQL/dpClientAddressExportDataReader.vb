' Builds and runs one SQL Server query and hands the open reader to the caller. The query lists
' addresses joined to their postcode, state region and owning client. It is filtered by client
' entry type, and also by address type when one is given. The constructor starts with an empty
' ordering list; callers may replace Order with OrderAttribute items before Open, which rebuilds
' the ORDER BY text from that list through GetOrderString. Each Open releases whatever an earlier
' Open left behind and creates a new DataStore and connection. Dispose or Close then closes the
' reader, then the connection, then disposes the DataStore.
Option Strict Off

Imports System
Imports System.Collections
Imports System.Data
Imports System.Resources
Imports Deklarit.Data
Imports Deklarit.Utils
Imports Microsoft.VisualBasic
Imports System.Data.SqlTypes
Imports System.Data.SqlClient

Namespace MPBF.SQL

Public Class dpClientAddressExportDataReader
    Implements IDisposable

    Sub New()
        Init_order_Address()
        ' With the empty list that Init_order_Address creates, both strings come out empty here;
        ' init_reader rebuilds them from whatever Order holds when Open runs.
        orderString = GetOrderString(Order, true)
        reverseOrderString = GetOrderString(Order, false)
    End Sub

    ''' <summary>
    ''' Each value's position is used as an index into attributeNames, so the two must stay in the
    ''' same order, entry for entry.
    ''' </summary>
    Public Enum Attribute
        ClientGUID
        FriendlyClientID
        FirstName
        LastName
        DateOfBirth
        Gender
        MailingList
        ClientEntryTypeID
        ThirdPartyBillableGUID
        AddressLine1
        AddressLine2
        Postcode
        Suburb
        StateRegion
        AddressTypeGUID
        PreferredName
    End Enum

    Private filterCondition As String
    Private filterString As String
    Private filterStringCond As String
    Private orderString As String
    Private reverseOrderString As String
    Private orderArray As ArrayList
    Private scmdbuf As String
    Private sWhereString As String

    ''' <summary>
    ''' Runs at the start of every Open: a DataStore, connection and reader from an earlier Open are
    ''' released through Dispose before new ones are made, and m_Disposed is cleared again so a
    ''' later Dispose still runs.
    ''' </summary>
    Private Sub init_reader()
        If dsDefault IsNot Nothing Then Dispose()
        Initialize()
        orderString = GetOrderString(Order, TRUE)
        reverseOrderString = GetOrderString(Order, FALSE)
        dsDefault = New DataStore(New SqlServer2005Handler(), "System.Data.SqlClient", Configuration.ConnectionString, DeklaritTransaction.TransactionSlotName)
        m_Disposed = False
    End Sub
#Region "  static string attributeNames [16]"
    ''' <summary>
    ''' Qualified SQL column text indexed by the Attribute value; OrderAttribute and
    ''' GetAttributeName read from it to build ORDER BY terms.
    ''' </summary>
    Private Shared attributeNames () As String = New String(){ _
        "TM1.[ClientGUID]", _
        "T4.[FriendlyClientID]", _
        "T4.[FirstName]", _
        "T4.[LastName]", _
        "T4.[DateOfBirth]", _
        "T4.[Gender]", _
        "T4.[MailingList]", _
        "T4.[ClientEntryTypeID]", _
        "T4.[ThirdPartyBillableGUID]", _
        "TM1.[AddressLine1]", _
        "TM1.[AddressLine2]", _
        "T2.[Postcode]", _
        "T2.[Suburb]", _
        "T3.[StateRegion]", _
        "TM1.[AddressTypeGUID]", _
        "T4.[PreferredName]" _
    }
#End Region
    ''' <summary>
    ''' Makes Dispose run its release steps once; a second Dispose, or Close after Dispose, does
    ''' nothing until init_reader clears it.
    ''' </summary>
    Private m_Disposed As Boolean


    Private dsDefault As DataStore
    Private connDefault As ReadWriteConnection
    Private cmAddressSelect3 As ReadWriteCommand
    Private AddressSelect3 As IDataReader
 
    'Class Open method - singleton command with ReadWriteCommand
    Public Function Open(ByVal clientEntryTypeID As Integer, ByVal addressTypeGUID As System.Guid) As IDataReader
        init_reader()
        connDefault = dsDefault.GetReadWriteConnection()

        scmdbuf = "SELECT " & _
            "TM1.[AddressGUID], " & _
            "TM1.[ClientGUID], " & _
            "T4.[FriendlyClientID], " & _
            "T4.[FirstName], " & _
            "T4.[LastName], " & _
            "T4.[DateOfBirth], " & _
            "T4.[Gender], " & _
            "T4.[MailingList], " & _
            "T4.[ClientEntryTypeID], " & _
            "T4.[ThirdPartyBillableGUID], " & _
            "TM1.[AddressLine1], " & _
            "TM1.[AddressLine2], " & _
            "T2.[Postcode], " & _
            "T2.[Suburb], " & _
            "T3.[StateRegion], " & _
            "TM1.[AddressTypeGUID], " & _
            "T4.[PreferredName], " & _
            "TM1.[PostcodeGUID], " & _
            "T2.[StateID] " & _
            "FROM ((([Address] TM1 " & _
            "INNER JOIN [Postcode] T2 ON T2.[PostcodeGUID] = TM1.[PostcodeGUID]) " & _
            "INNER JOIN [StateRegion] T3 ON T3.[StateID] = T2.[StateID]) " & _
            "LEFT JOIN [Client] T4 ON T4.[ClientGUID] = TM1.[ClientGUID])"
        ' The entry-type condition is always applied, and it tests a column of the LEFT JOINed
        ' Client table, so an address with no matching client has a NULL ClientEntryTypeID and is
        ' not returned.
        scmdbuf = scmdbuf & " WHERE (T4.[ClientEntryTypeID] = " & Deklarit.Utils.StringUtil.Str(CDec(clientEntryTypeID), 5, 0) & ")"
        sWhereString = ""
        ' When addressTypeGUID equals the default Guid, no address-type condition is added; any
        ' other value appends an AND on AddressTypeGUID.
        If New Guid().Equals(addressTypeGUID) = false Then
           sWhereString = sWhereString & " and (TM1.[AddressTypeGUID] = '" & addressTypeGUID.ToString & "')"
        End If

        scmdbuf = scmdbuf & sWhereString

        ' ORDER BY is appended only when Order produced at least one term.
        If orderString.TrimEnd(" "c) <> "".TrimEnd(" "c) Then
            scmdbuf = scmdbuf & orderString
        End If
        cmAddressSelect3 = connDefault.GetCommand(scmdbuf, false)
        ' Adds the Throw flag to the command's error mask while keeping any flags already set.
        cmAddressSelect3.ErrorMask = cmAddressSelect3.ErrorMask Or ErrorMask.Throw
        ' CloseConnection ties the connection to the returned reader, so closing that reader also
        ' closes the connection.
        AddressSelect3 = cmAddressSelect3.ExecuteReader(CommandBehavior.CloseConnection)
        Return AddressSelect3
    End Function

    ''' <summary>
    ''' Nested Try/Finally blocks let each release step run even if an earlier one throws: reader
    ''' first, then connection, then DataStore.
    ''' </summary>
    Public Sub Dispose () Implements IDisposable.Dispose
        If m_Disposed = False Then
            m_Disposed = True
            Try
                If AddressSelect3 IsNot Nothing Then AddressSelect3.Close ()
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
    Public Property Order() As ArrayList
        Get
            Return Me.orderArray
        End Get
        Set(ByVal Value As ArrayList)
            Me.orderArray = Value
        End Set
    End Property
    ''' <summary>
    ''' One ORDER BY term: the chosen Attribute, its direction, and the column text copied from
    ''' attributeNames when it is constructed.
    ''' </summary>
    Public Class OrderAttribute
        Public OrderAttributeName As Attribute
        Public OrderAttributeAscending As Boolean
        Public OrderAttributeString As String
        Public Sub New(ByVal orderAttributeName As Attribute, ByVal orderAttributeAscending As Boolean)
            Me.OrderAttributeName = orderAttributeName
            Me.OrderAttributeAscending = orderAttributeAscending
            Me.OrderAttributeString = attributeNames(CType(Me.OrderAttributeName, System.Int32))

        End Sub
        ''' <summary>
        ''' The one-argument form sorts ascending.
        ''' </summary>
        Public Sub New(ByVal orderAttributeName As Attribute)
            Me.OrderAttributeName = orderAttributeName
            Me.OrderAttributeAscending = true
            Me.OrderAttributeString = attributeNames(CType(Me.OrderAttributeName, System.Int32))

        End Sub
    End Class

    ''' <summary>
    ''' AscendingOrder says which flag value counts as ascending, so False flips every term. For
    ''' example, [(LastName, True), (FirstName, False)] with True gives " ORDER BY  T4.[LastName],
    ''' T4.[FirstName] DESC", and with False the DESC moves to LastName. An empty list returns "".
    ''' </summary>
    Public Shared Function GetOrderString(ByVal ListOrder as ArrayList, ByVal AscendingOrder As Boolean) As String

        Dim osReturn as String = ""
        Dim sOrderCondition As String = ""
        If  ListOrder.Count > 0 Then
            sOrderCondition = " ORDER BY "
        End If

        Dim oa As OrderAttribute
        For Each oa In ListOrder
            If oa.OrderAttributeAscending = AscendingOrder Then
                osReturn = osReturn & sOrderCondition & " " & oa.OrderAttributeString
            Else
                osReturn = osReturn & sOrderCondition & " " & oa.OrderAttributeString & " DESC"
            End If
            sOrderCondition = ", "
        Next
        Return osReturn

    End Function

    Private Sub Init_order_Address()
        Order = new ArrayList()
    End Sub

    Public Shared Function GetAttributeName(ByVal attribute As Attribute) As String
        Return attributeNames(CType(attribute, System.Int32))
    End Function

  Protected Sub Cleanup()
        If dsDefault IsNot Nothing Then dsDefault.Dispose()
  End Sub
  ''' <summary>
  ''' Resets the query text before each Open.
  ''' </summary>
  Private Sub Initialize()
    m_Disposed = False
    scmdbuf = ""
    sWhereString = ""
  End Sub


End Class

End Namespace
