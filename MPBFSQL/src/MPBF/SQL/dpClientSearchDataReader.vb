' Runs a client search over the Phone and Client tables and returns a live data reader. Open
' resets state and builds a fresh data store. It then adds one condition for each non-empty
' argument, appends an ORDER BY built from Order, and executes the query with CloseConnection. The
' reader, connection and store stay in fields until Close, Dispose or the next Open releases them.
' Set Order before calling Open if it should affect sorting.
Option Strict Off
Option Explicit On

Imports System
Imports System.Data
Imports System.Data.SqlTypes
Imports Deklarit
Imports Deklarit.Data
Imports Deklarit.Utils
Imports vellaLix.MPBF
Namespace MPBF.SQL
Public Class dpClientSearchDataReader
    Implements IDisposable

    ''' <summary>
    ''' Order starts as an empty list, so both order strings start blank. Open recomputes them, so
    ''' changes made to Order later still apply.
    ''' </summary>
    Public Sub New()

        MyBase.New()
        Init_order_Phone()
        orderString = GetOrderString(Order, True)
        reverseOrderString = GetOrderString(Order, False)

    End Sub

    Private filterCondition As String
    Private filterString As String
    Private filterStringCond As String
    Private orderString As String
    Private reverseOrderString As String
    Private orderArray As System.Collections.ArrayList
    Private scmdbuf As String
    Private sWhereString As String
    Private m_Disposed As Boolean

    Private dsDefault As Deklarit.Data.DataStore
    Private connDefault As Deklarit.Data.ReadWriteConnection
    Private cmPhoneSelect3 As Deklarit.Data.ReadWriteCommand
    Private PhoneSelect3 As IDataReader

    ''' <summary>
    ''' When a store from an earlier Open exists, Dispose closes its reader and connection first. If
    ''' that call was already disposed, Dispose returns at once. m_Disposed is then cleared so the
    ''' next Dispose releases the new resources.
    ''' </summary>
    Private Sub init_reader()

        If dsDefault IsNot Nothing Then Dispose()
        Initialize()
        orderString = GetOrderString(Order, True)
        reverseOrderString = GetOrderString(Order, False)
        dsDefault = New Deklarit.Data.DataStore(New Deklarit.Data.SqlServer2005Handler, "System.Data.SqlClient", Configuration.ConnectionString, DeklaritTransaction.TransactionSlotName)
        m_Disposed = False

    End Sub

    ''' <summary>
    ''' Every string argument must be non-Nothing because its Length is read. An empty string or
    ''' Guid.Empty turns that filter off. Only rows with ClientEntryTypeID 1 are returned, and
    ''' DISTINCT drops identical rows repeated by the phone join.
    ''' </summary>
    Public Function Open( _
    ByVal clientFirstLastName As String, _
    ByVal firstName As String, _
    ByVal lastName As String, _
    ByVal phoneNo As String, _
    ByVal clientGUID As System.Guid, _
    ByVal friendlyClientID As String _
    ) As IDataReader

        Init_reader()
        connDefault = dsDefault.GetReadWriteConnection()

        scmdbuf = "SELECT DISTINCT T1.[ClientGUID], T2.[FirstName], T2.[LastName], T1.[PhoneNo], T2.[ClientEntryTypeID], T2.[FriendlyClientID], T2.[PreferredName] FROM ([Phone] T1 INNER JOIN [Client] T2 ON T2.[ClientGUID] = T1.[ClientGUID])"
        scmdbuf += " WHERE (T2.[ClientEntryTypeID] = 1)"
        sWhereString = ""
        ' Each text filter doubles single quotes so the value stays inside the SQL literal and
        ' trims trailing spaces. It then pads the value with % up to the column width, which makes
        ' it a prefix match. Example: firstName "Ann " becomes Ann followed by 47 % signs and
        ' matches Anna.
        If clientFirstLastName.Length <> 0 Then sWhereString += " and (T2.[FirstName] + ' ' + T2.[LastName] like '" & Deklarit.Utils.StringUtil.PadRight(Deklarit.Utils.StringUtil.RTrim(Deklarit.Utils.StringUtil.StringReplace(clientFirstLastName, "'", "''")), 150, "%") & "')"
        If firstName.Length <> 0 Then sWhereString += " and (T2.[FirstName] like '" & Deklarit.Utils.StringUtil.PadRight(Deklarit.Utils.StringUtil.RTrim(Deklarit.Utils.StringUtil.StringReplace(firstName, "'", "''")), 50, "%") & "')"
        If lastName.Length <> 0 Then sWhereString += " and (T2.[LastName] like '" & Deklarit.Utils.StringUtil.PadRight(Deklarit.Utils.StringUtil.RTrim(Deklarit.Utils.StringUtil.StringReplace(lastName, "'", "''")), 50, "%") & "')"
        If phoneNo.Length <> 0 Then sWhereString += " and (T1.[PhoneNo] like '" & Deklarit.Utils.StringUtil.PadRight(Deklarit.Utils.StringUtil.RTrim(Deklarit.Utils.StringUtil.StringReplace(phoneNo, "'", "''")), 15, "%") & "')"
        If System.Guid.Empty.Equals(clientGUID) = False Then sWhereString += " and (T1.[ClientGUID] = '" & clientGUID.ToString & "')"
        If friendlyClientID.Length <> 0 Then sWhereString += " and (T2.[FriendlyClientID] like '" & Deklarit.Utils.StringUtil.PadRight(Deklarit.Utils.StringUtil.RTrim(Deklarit.Utils.StringUtil.StringReplace(friendlyClientID, "'", "''")), 20, "%") & "')"

        scmdbuf &= sWhereString
        ' ORDER BY is appended only when Order produced non-blank text.
        If Not (orderString.TrimEnd(" "c) = "".TrimEnd(" "c)) Then
            scmdbuf += orderString
        End If

        cmPhoneSelect3 = connDefault.GetCommand(scmdbuf, False)
        cmPhoneSelect3.ErrorMask = cmPhoneSelect3.ErrorMask Or Deklarit.Data.ErrorMask.NoRowsError
        ' CloseConnection means closing the returned reader also closes the connection. Dispose
        ' still closes both and then disposes the store.
        PhoneSelect3 = cmPhoneSelect3.ExecuteReader(CommandBehavior.CloseConnection)
        Return PhoneSelect3

    End Function

    ''' <summary>
    ''' The nested Finally blocks mean a failure while closing the reader still closes the
    ''' connection, and a failure there still disposes the store. Repeated calls do nothing because
    ''' of m_Disposed.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose

        If (m_Disposed = True) Then
            Exit Sub
        End If
        m_Disposed = True
        Try
            If PhoneSelect3 IsNot Nothing Then PhoneSelect3.Close()
        Finally
            Try
                If connDefault IsNot Nothing Then connDefault.Close()
            Finally
                Cleanup()
            End Try
        End Try

    End Sub

    Public Sub Close()

        Dispose()

    End Sub

    Public Property Order() As System.Collections.ArrayList
        Get
            Return orderArray
        End Get
        Set(ByVal value As System.Collections.ArrayList)
            orderArray = value
        End Set
    End Property

    ''' <summary>
    ''' An item keeps its own direction when its ascending flag equals AscendingOrder and gets DESC
    ''' otherwise, so passing False reverses every item. Example: FirstName ascending then PhoneNo
    ''' descending gives " ORDER BY  T2.[FirstName],  T1.[PhoneNo] DESC" for True. An empty list
    ''' gives an empty string. ListOrder must not be Nothing and must hold only OrderAttribute
    ''' items.
    ''' </summary>
    Public Shared Function GetOrderString(ByVal ListOrder As System.Collections.ArrayList, ByVal AscendingOrder As Boolean) As String

        Dim orderItem As OrderAttribute
        Dim sOrderString As String = ""
        Dim sOrderSep As String = ""

        If ListOrder.Count > 0 Then
            sOrderSep = " ORDER BY "
        End If

        For Each orderItem In ListOrder
            If orderItem.OrderAttributeAscending = AscendingOrder Then
                sOrderString += sOrderSep & " " & orderItem.OrderAttributeString
            Else
                sOrderString += sOrderSep & " " & orderItem.OrderAttributeString & " DESC"
            End If
            sOrderSep = ", "
        Next

        Return sOrderString

    End Function

    ''' <summary>
    ''' Each value is a position in attributeNames, so the enum and the array must keep the same
    ''' order and length.
    ''' </summary>
    Public Enum Attribute
        ClientGUID = 0
        FirstName
        LastName
        PhoneNo
        ClientEntryTypeID
        FriendlyClientID
        PreferredName
    End Enum

    Public Class OrderAttribute

        Public OrderAttributeName As Attribute
        Public OrderAttributeAscending As Boolean
        Public OrderAttributeString As String

        Public Sub New(ByVal orderAttributeName As Attribute, ByVal orderAttributeAscending As Boolean)

            MyBase.New()
            Me.OrderAttributeName = orderAttributeName
            Me.OrderAttributeAscending = orderAttributeAscending
            Me.OrderAttributeString = attributeNames(CInt(Me.OrderAttributeName))
        End Sub
        Public Sub New(ByVal orderAttributeName As Attribute)

            MyBase.New()
            Me.OrderAttributeName = orderAttributeName
            Me.OrderAttributeAscending = True
            Me.OrderAttributeString = attributeNames(CInt(Me.OrderAttributeName))
        End Sub
    End Class 'OrderAttribute
    Private Sub Init_order_Phone()

        Order = New System.Collections.ArrayList

    End Sub

    ''' <summary>
    ''' The entries use the T1 and T2 aliases from Open's query, so they can go straight into its
    ''' ORDER BY.
    ''' </summary>
    Private Shared attributeNames() As String = New String() {"T1.[ClientGUID]", "T2.[FirstName]", "T2.[LastName]", "T1.[PhoneNo]", "T2.[ClientEntryTypeID]", "T2.[FriendlyClientID]", "T2.[PreferredName]"}
    Public Shared Function GetAttributeName(ByVal attribute As Attribute) As String
        Return attributeNames(CInt(attribute))
    End Function
    Protected Sub Cleanup()

        If dsDefault IsNot Nothing Then dsDefault.Dispose()

    End Sub
    Private Sub Initialize()

        m_Disposed = False
        scmdbuf = ""
        sWhereString = ""

    End Sub

End Class
End Namespace
