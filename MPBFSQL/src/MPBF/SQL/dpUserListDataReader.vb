' Opens a forward-only reader over the Users table that returns ID, admin flag, access level,
' enabled flag, last name and first name, optionally limited to enabled users. Open calls
' init_reader, which disposes any earlier data store, creates a new one and rebuilds the order
' strings from Order. Open then builds the SELECT, runs it with CloseConnection and hands the live
' reader to the caller. The caller must call Close or Dispose, which closes the reader, then the
' connection, then disposes the data store. Any Order entries must be added before Open, because
' that is when they are turned into SQL.
Imports System.Configuration.ConfigurationManager
Imports System.Globalization
Imports System.Resources
Imports Deklarit.Data
Imports Deklarit.Utils

Namespace MPBF.SQL
Public Class dpUserListDataReader
#Region "declarations of variables"
    Implements IDisposable
#End Region
#Region "declaration of column attributes index"
    ''' <summary>
    ''' Each value is an index into attributeNames, so 0 to 2 here must stay in step with that
    ''' array's entries.
    ''' </summary>
    Public Enum Attribute As Integer
        UserID
        IsAdmin
        AccessLevelID
    End Enum
#End Region
#Region "declaration of column names for SQL string"
    ''' <summary>
    ''' Entries are indexed by Attribute values, so their order must match the enum. OrderAttribute
    ''' and GetAttributeName both read this array.
    ''' </summary>
    Private Shared attributeNames As String() = {"TM1.[UserID]", "TM1.[IsAdmin]", "TM1.[AccessLevelID]"}
#End Region

#Region "declarations of variables"
    Private filterCondition As String
    Private filterString As String
    Private filterStringCond As String
    Private orderString As String
    Private reverseOrderString As String
    Private orderArray As ArrayList
    ''' <summary>
    ''' Makes repeated Close or Dispose calls do nothing; init_reader sets it back to False so a
    ''' later Open can be disposed again.
    ''' </summary>
    Private m_Disposed As Boolean
    Private scmdbuf As String
    Private sWhereString As String
#End Region

#Region "declaration of the dataset"

#End Region

#Region "global declaration for using Deklarit Class"
    Private dsDefault As Deklarit.Data.DataStore
    Private connDefault As Deklarit.Data.ReadWriteConnection
    Private cmUsersSelect3 As Deklarit.Data.ReadWriteCommand
    Private UsersSelect3 As IDataReader
#End Region

#Region "constructor"
    ''' <summary>
    ''' Order starts as an empty list, so both order strings are empty and no ORDER BY is emitted
    ''' until the caller adds OrderAttribute items.
    ''' </summary>
    Public Sub New()
        Init_order_Users()
        orderString = Me.GetOrderString(Me.Order, True)
        reverseOrderString = Me.GetOrderString(Me.Order, False)
    End Sub

#End Region

#Region "declaration of the IDataAdapter functions Open, Fill and Cleanup"
    ''' <summary>
    ''' Prepares a fresh data store for each Open, so one instance can be opened again after use.
    ''' </summary>
    Private Sub init_reader()
        ' Releases the reader, connection and store from a previous Open before they are replaced;
        ' Dispose skips this if they were already released.
        If dsDefault IsNot Nothing Then Dispose()
        Initialize()
        orderString = Me.GetOrderString(Me.Order, True)
        reverseOrderString = Me.GetOrderString(Me.Order, False)
        ' The transaction slot name is passed along so the store can pick up a transaction held
        ' for the thread.
        dsDefault = New Deklarit.Data.DataStore(New Deklarit.Data.SqlServer2005Handler(), "System.Data.SqlClient", Configuration.ConnectionString, DeklaritTransaction.TransactionSlotName)
        m_Disposed = False
    End Sub
#Region "Functin Open"
    Public Function Open(ByVal enabledUsersOnly As Boolean) As IDataReader
        init_reader()

        connDefault = dsDefault.GetReadWriteConnection

        Const scmdDefault = "SELECT TM1.[UserID], TM1.[IsAdmin], TM1.[AccessLevelID], TM1.[UserEnabled], TM1.[UserLastName], TM1.[UserFirstname] FROM [Users] TM1"

        scmdbuf = scmdDefault

        sWhereString = ""
        If enabledUsersOnly Then
            ' The left side is just the empty string, so this tests whether a condition already
            ' exists. With enabledUsersOnly set, sWhereString is empty and the Else branch gives "
            ' (TM1.[UserEnabled] = 1)".
            If String.Compare("" & "" & "".TrimEnd(" "c) & "", sWhereString.TrimEnd(" "c), False, CultureInfo.CurrentCulture) <> 0 Then
                sWhereString = sWhereString & " and " & "(" & "TM1." & "[UserEnabled]" & " = " & "1" & ")"
            Else
                sWhereString = sWhereString & " " & "(" & "TM1." & "[UserEnabled]" & " = " & "1" & ")"
            End If
        End If

        ' Adds WHERE only when a condition was built; with enabledUsersOnly False the statement is
        ' the bare SELECT.
        If String.Compare("" & "" & "" & "".TrimEnd(" "c), sWhereString.TrimEnd(" "c), False, CultureInfo.CurrentCulture) <> 0 Then
            scmdbuf = scmdbuf & " WHERE " & sWhereString
        End If
        ' A non-empty orderString already starts with " ORDER BY ", so it is appended directly.
        If String.Compare(orderString.TrimEnd(" "c), "" & "" & "".TrimEnd(" "c), False, CultureInfo.CurrentCulture) <> 0 Then
            scmdbuf = scmdbuf & orderString
        End If

        cmUsersSelect3 = connDefault.GetCommand(scmdbuf, False)
        cmUsersSelect3.ErrorMask = cmUsersSelect3.ErrorMask Or Deklarit.Data.ErrorMask.RowsAffectedMustNotBeZero

        ' With CloseConnection, closing the returned reader also closes its connection.
        UsersSelect3 = cmUsersSelect3.ExecuteReader(CommandBehavior.CloseConnection)

        Return UsersSelect3
    End Function
#End Region

#Region "execute private methods to fill the DataSet"

#Region "declaration of Cleanup"

#End Region
#End Region

#End Region

#Region "declaration of other IDataReader functions"
    ''' <summary>
    ''' The nested Try/Finally blocks make the connection close and Cleanup run even if closing the
    ''' reader throws.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        If Not m_Disposed Then
            m_Disposed = True
            Try
                If UsersSelect3 IsNot Nothing Then UsersSelect3.Close()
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
        Me.Dispose()
    End Sub
#End Region

#Region "declaration of Order"
    Public Property Order As ArrayList
        Get
            Return orderArray
        End Get
        Set(ByVal Value As ArrayList)
            orderArray = Value
        End Set
    End Property
#End Region

#Region "public static GetOrderString functions"
    ''' <summary>
    ''' Builds an ORDER BY clause from OrderAttribute items, and throws if the list is Nothing or
    ''' holds another type. Example: UserID ascending plus IsAdmin descending gives " ORDER BY
    ''' TM1.[UserID],  TM1.[IsAdmin] DESC" for True. For False the directions flip, giving " ORDER
    ''' BY  TM1.[UserID] DESC,  TM1.[IsAdmin]". An empty list gives "".
    ''' </summary>
    Public Shared Function GetOrderString(ByVal ListOrder As ArrayList, ByVal AscendingOrder As Boolean) As String
        Dim OrderDirection As String = ""
        Dim OrderAttrib As OrderAttribute
        Dim OrderString As String = ""
        Dim OrderSeparator As String = ""
        If ListOrder.Count > 0 Then
            OrderSeparator = " ORDER BY "
        End If

        For Each OrderAttrib In ListOrder
            If OrderAttrib.OrderAttributeAscending = AscendingOrder Then
                OrderString = OrderString & OrderSeparator & " " & OrderAttrib.OrderAttributeString
            Else
                OrderString = OrderString & OrderSeparator & " " & OrderAttrib.OrderAttributeString & " DESC"
            End If
            OrderSeparator = ", "
        Next

        Return OrderString
    End Function
#End Region

#Region "declaration of OrderAttribute class"
    ''' <summary>
    ''' Looks up the SQL column text from attributeNames when it is constructed, so GetOrderString
    ''' only concatenates it.
    ''' </summary>
    Public Class OrderAttribute
        Public OrderAttributeName As Attribute
        Public OrderAttributeAscending As Boolean
        Public OrderAttributeString As String

        Public Sub New(ByVal orderAttributeName As Attribute, ByVal orderAttributeAscending As Boolean)
            Me.OrderAttributeName = orderAttributeName
            Me.OrderAttributeAscending = orderAttributeAscending
            OrderAttributeString = attributeNames(Me.OrderAttributeName)
        End Sub

        Public Sub New(ByVal orderAttributeName As Attribute)
            Me.OrderAttributeName = orderAttributeName
            Me.OrderAttributeAscending = True
            OrderAttributeString = attributeNames(Me.OrderAttributeName)
        End Sub
    End Class
#End Region

#Region "Order method for Users"
    Private Sub Init_order_Users()
        Me.Order = New ArrayList
    End Sub
#End Region

#Region "static access to attribute names"
    ''' <summary>
    ''' Returns the qualified column text, for example "TM1.[IsAdmin]" for Attribute.IsAdmin.
    ''' </summary>
    Public Shared Function GetAttributeName(ByVal attribute As Attribute) As String
        Return attributeNames(attribute)
    End Function
#End Region

#Region "declaration of Cleanup"
    ''' <summary>
    ''' Skips the call when no store was ever created, for example when Close is called before any
    ''' Open.
    ''' </summary>
    Protected Sub Cleanup()
        If dsDefault IsNot Nothing Then dsDefault.Dispose()
    End Sub
#End Region

#Region "Initialize »private«, free variables to avoid problems"
    Private Sub Initialize()
        m_Disposed = False
        scmdbuf = ""
        sWhereString = ""
    End Sub
#End Region

End Class
End Namespace
