' Builds and runs a filtered, sorted SELECT over the [Client] table through a Deklarit DataStore
' on SQL Server CE and hands back the open IDataReader. Each Open call first disposes any previous
' store, reader and connection, rebuilds the SQL from its filter arguments, and appends an ORDER
' BY built from the Order list. The Attribute enum and the shared attributeNames array map sort
' keys to column names by position. The caller reads from the returned reader, then calls Close or
' Dispose on this object, which closes the reader and the connection and disposes the store.
Option Strict Off
Option Explicit On

Imports System
Imports System.Collections
Imports System.Data
Imports System.Data.SqlServerCe
Imports Deklarit.Data

Namespace MPBF.SQLCE

Public Class dpClientListDataReader
    Implements IDisposable

    Private filterCondition As String
    Private filterString As String
    Private filterStringCond As String
    Private orderString As String
    Private reverseOrderString As String
    Private orderArray As ArrayList
    Private scmdbuf As String
    Private sWhereString As String
    Private m_Disposed As Boolean

    Private dsDefault As DataStore
    Private connDefault As ReadWriteConnection
    Private cmClientSelect3 As ReadWriteCommand
    Private ClientSelect3 As IDataReader

    ''' <summary>
    ''' Indexed by the Attribute enum, so entry n must stay the column for enum value n; [Deceased]
    ''' is selected by Open but has no entry here, so it cannot be a sort key.
    ''' </summary>
    Private Shared attributeNames() As String = { _
        "[ClientGUID]", _
        "[FirstName]", _
        "[LastName]", _
        "[ClientEntryTypeID]", _
        "[PreferredPaymentTypeGUID]", _
        "[ClientPractitionerID]", _
        "[FriendlyClientID]", _
        "[PreferredName]", _
        "[RedFlag]", _
        "[RedFlagNote]" _
    }

    ''' <summary>
    ''' One sort key: the enum value, its direction, and the bracketed column name looked up from
    ''' attributeNames when the key is built.
    ''' </summary>
    Public Class OrderAttribute
        Public OrderAttributeName As Attribute
        Public OrderAttributeAscending As Boolean
        Public OrderAttributeString As String

        Sub New(ByVal orderAttributeName As Attribute, ByVal orderAttributeAscending As Boolean)
            Me.OrderAttributeName = orderAttributeName
            Me.OrderAttributeAscending = orderAttributeAscending
            Me.OrderAttributeString = attributeNames(Me.OrderAttributeName)
        End Sub

        Sub New(ByVal orderAttributeName As Attribute)
            Me.OrderAttributeName = orderAttributeName
            Me.OrderAttributeAscending = True
            Me.OrderAttributeString = attributeNames(Me.OrderAttributeName)
        End Sub

    End Class

    Public Enum Attribute
        [ClientGUID]
        [FirstName]
        [LastName]
        [ClientEntryTypeID]
        [PreferredPaymentTypeGUID]
        [ClientPractitionerID]
        [FriendlyClientID]
        [PreferredName]
        [RedFlag]
        [RedFlagNote]
    End Enum

    ''' <summary>
    ''' The default order is FirstName then LastName, both ascending; the order strings are built
    ''' here and rebuilt on every Open.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        Init_order_Client()
        orderString = GetOrderString(Order, True)
        reverseOrderString = GetOrderString(Order, False)
    End Sub

    ''' <summary>
    ''' Disposing an earlier store here releases any reader and connection from a previous Open, so
    ''' Open can be called again on the same object. Dispose sets m_Disposed to True and Initialize
    ''' resets it.
    ''' </summary>
    Private Sub init_reader()
        If dsDefault IsNot Nothing Then Dispose()
        Me.Initialize()
        ' Recomputed from the current Order, so an Order assigned after construction still takes
        ' effect on the next Open.
        orderString = GetOrderString(Order, True)
        reverseOrderString = GetOrderString(Order, False)
        dsDefault = New DataStore(New SqlCeHandler, Configuration.ConnectionString, DeklaritTransaction.TransactionSlotName)
        m_Disposed = False
    End Sub

    Function Open( _
           ByVal clientEntryTypeID As Integer, _
           ByVal clientPractitionerID As Integer, _
           ByVal includeInactiveClients As Boolean, _
           ByVal clientAndThirdParty As Boolean _
            ) As IDataReader

        Me.init_reader()

        connDefault = dsDefault.GetReadWriteConnection
        scmdbuf = "SELECT [ClientGUID], " + _
            "[FirstName], " + _
            "[LastName], " + _
            "[ClientEntryTypeID], " + _
            "[PreferredPaymentTypeGUID], " + _
            "[ClientPractitionerID], " + _
            "[FriendlyClientID], " + _
            "[PreferredName], " + _
            "[RedFlag], " + _
            "[RedFlagNote], " + _
            "[Deceased] " + _
            "FROM [Client]"
        ' Each filter below is skipped when its argument is 0 or False. When sWhereString is still
        ' blank, a clause is added without the leading " and".
        sWhereString = ""

        If clientEntryTypeID <> 0 Then
            ' This comparison is a blank test on sWhereString: it is true once at least one clause
            ' has been added.
            If "".TrimEnd(" ".ToCharArray) <> sWhereString.TrimEnd(" ".ToCharArray) Then
                sWhereString = sWhereString & " and ([ClientEntryTypeID] = " & Deklarit.Utils.StringUtil.Str(clientEntryTypeID, 5, 0) & ")"
            Else
                sWhereString = sWhereString & " ([ClientEntryTypeID] = " & Deklarit.Utils.StringUtil.Str(clientEntryTypeID, 5, 0) & ")"
            End If
        End If

        If clientPractitionerID <> 0 Then
            If "".TrimEnd(" ".ToCharArray) <> sWhereString.TrimEnd(" ".ToCharArray) Then
                ' A nonzero practitioner ID also keeps rows whose [ClientPractitionerID] is NULL.
                sWhereString = sWhereString & " and ([ClientPractitionerID] = " & Deklarit.Utils.StringUtil.Str(clientPractitionerID, 9, 0) & " or [ClientPractitionerID] IS NULL)"
            Else
                sWhereString = sWhereString & " ([ClientPractitionerID] = " & Deklarit.Utils.StringUtil.Str(clientPractitionerID, 9, 0) & " or [ClientPractitionerID] IS NULL)"
            End If
        End If

        If includeInactiveClients = False Then
            If "".TrimEnd(" ".ToCharArray) <> sWhereString.TrimEnd(" ".ToCharArray) Then
                sWhereString = sWhereString & " and ([Deceased] = 0)"
            Else
                sWhereString = sWhereString & " ([Deceased] = 0)"
            End If
        End If

        ' This restricts [ClientEntryTypeID] to 1 or 3. Combined with a clientEntryTypeID of 2,
        ' the two clauses contradict each other and no rows match.
        If clientAndThirdParty = True Then
            If "".TrimEnd(" ".ToCharArray) <> sWhereString.TrimEnd(" ".ToCharArray) Then
                sWhereString = sWhereString & " and (( [ClientEntryTypeID] = 1 or [ClientEntryTypeID] = 3))"
            Else
                sWhereString = sWhereString & " (( [ClientEntryTypeID] = 1 or [ClientEntryTypeID] = 3))"
            End If
        End If

        If "".TrimEnd(" ".ToCharArray) <> sWhereString.TrimEnd(" ".ToCharArray) Then
            scmdbuf = scmdbuf + " WHERE " + sWhereString
        End If

        ' orderString already begins with " ORDER BY ", so nothing is added when the Order list is
        ' empty.
        If orderString.TrimEnd(" ".ToCharArray) <> "".TrimEnd(" ".ToCharArray) Then
            scmdbuf = scmdbuf + orderString
        End If

        cmClientSelect3 = connDefault.GetNewCommand(scmdbuf, False)
        cmClientSelect3.ErrorMask = cmClientSelect3.ErrorMask Or Deklarit.Data.ErrorMask.Reader
        ' CommandBehavior.CloseConnection makes closing the returned reader also close its
        ' connection. Dispose also closes both explicitly.
        ClientSelect3 = cmClientSelect3.ExecuteReader(System.Data.CommandBehavior.CloseConnection)

        Return ClientSelect3

    End Function

    ''' <summary>
    ''' The m_Disposed flag makes repeat calls no-ops. The nested Finally blocks still close the
    ''' connection and run Cleanup if closing the reader throws.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        If Not m_Disposed Then
            m_Disposed = True
            Try
                If ClientSelect3 IsNot Nothing Then ClientSelect3.Close()
            Finally
                Try
                    If connDefault IsNot Nothing Then connDefault.Close()
                Finally
                    Cleanup()
                End Try
            End Try
        End If
    End Sub

    Sub Close()
        Dispose()
    End Sub

    Public Property Order() As ArrayList
        Get
            Order = orderArray
        End Get
        Set(ByVal Value As ArrayList)
            orderArray = Value
        End Set
    End Property

    ''' <summary>
    ''' When AscendingOrder is False, every key is flipped. For the default order, True gives "
    ''' ORDER BY  [FirstName],  [LastName]", while False appends " DESC" to both. An empty list
    ''' yields "".
    ''' </summary>
    Public Shared Function GetOrderString(ByVal ListOrder As ArrayList, ByVal AscendingOrder As Boolean) As String
        Dim OrderObj As OrderAttribute
        Dim Ord As String = ""
        Dim Separator As String = ""

        If ListOrder.Count > 0 Then
            Separator = " ORDER BY "
        End If

        For Each OrderObj In ListOrder
            If OrderObj.OrderAttributeAscending = AscendingOrder Then
                Ord = Ord & Separator & " " & OrderObj.OrderAttributeString
            Else
                Ord = Ord & Separator & " " & OrderObj.OrderAttributeString & " DESC"
            End If
            ' After the first key, each later key is joined with ", " instead of " ORDER BY ".
            Separator = ", "
        Next

        GetOrderString = Ord
    End Function

    Private Sub Init_order_Client()
        Order = New ArrayList
        Order.Add(New OrderAttribute(Attribute.FirstName, True))
        Order.Add(New OrderAttribute(Attribute.LastName, True))
    End Sub

    ''' <summary>
    ''' The column name is returned with its brackets, for example "[LastName]" for
    ''' Attribute.LastName.
    ''' </summary>
    Public Shared Function GetAttributeName(ByVal attribute As Attribute) As String
        GetAttributeName = attributeNames(attribute)
    End Function

    Protected Sub Cleanup()
        ' dsDefault is not set to Nothing here, so the next init_reader still calls Dispose; that
        ' call is a no-op because m_Disposed is already True.
        If dsDefault IsNot Nothing Then dsDefault.Dispose()
    End Sub

    Private Sub Initialize()
        m_Disposed = False
        scmdbuf = ""
        sWhereString = ""
    End Sub

End Class

End Namespace
