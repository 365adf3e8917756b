' Runs a fixed SELECT over the Users table, limited to AccessLevelID 2 and optionally to enabled
' users, and returns the open data reader to the caller. The constructor sets Order to
' AccessLevelID ascending. Open calls init_reader, which disposes any earlier run, rebuilds the
' ORDER BY text from the current Order and creates a new DataStore. Open then fetches a connection
' and executes the statement. The caller reads the returned reader and then calls Close or
' Dispose, which closes the reader and connection and disposes the DataStore.
Imports Deklarit.Utils
Imports Deklarit.Data
Imports Deklarit

Namespace MPBF.SQL


Public Class dpPractitionerListDataReader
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

    Private cmUsersSelect3 As ReadWriteCommand

    Private UsersSelect3 As IDataReader

    ''' <summary>
    ''' Column texts are looked up by Attribute enum value, so the array and the enum must list
    ''' columns in the same order: Attribute.AccessLevelID (1) maps to "[AccessLevelID]".
    ''' </summary>
    Private Shared attributeNames() As String = _
         { _
          "[UserID]", _
          "[AccessLevelID]" _
          }

    Public Sub New()
        MyBase.New()
        Init_order_Users()
        ' The order texts are built here so they exist before any Open, and init_reader builds
        ' them again, so an Order replaced after construction still applies on the next Open.
        Me.orderString = Me.GetOrderString(Me.Order, True)
        Me.reverseOrderString = Me.GetOrderString(Me.Order, False)
    End Sub

    Private Sub init_reader()
        ' A second Open on the same instance first closes the earlier reader and connection and
        ' disposes the earlier DataStore, so each instance holds only one open result set.
        If dsDefault IsNot Nothing Then Dispose()
        ' This method initializes the class but is shared as well
        ' with Open method that create a specific connection.
        Me.Initialize()
        Me.orderString = Me.GetOrderString(Me.Order, True)
        Me.reverseOrderString = Me.GetOrderString(Me.Order, False)
        ' A new DataStore for each Open replaces the one Cleanup disposed.
        Me.dsDefault = New DataStore(New SqlServer2005Handler(), "System.Data.SqlClient", Configuration.ConnectionString, DeklaritTransaction.TransactionSlotName)
        Me.m_Disposed = False
    End Sub


    Public Function Open( _
        ByVal enabledUsersOnly As Boolean _
    ) As IDataReader

        init_reader()

        ' Fetch a connection on the default DataStore.
        Me.connDefault = Me.dsDefault.GetReadWriteConnection()

        ' Prepare the statement.
        Me.scmdbuf = "SELECT [UserID], [AccessLevelID], [UserEnabled], [UserLastName], [UserFirstname] FROM [Users]"

        Me.scmdbuf = Me.scmdbuf & " WHERE ([AccessLevelID] = 2)"

        ' Prepare the Where part.
        Me.sWhereString = ""

        ' With True, " and ([UserEnabled] = 1)" is added after the access-level condition, which
        ' works only because the statement already opened its WHERE clause.
        If enabledUsersOnly Then
            Me.sWhereString = Me.sWhereString & " and ([UserEnabled] = 1)"
        End If

        Me.scmdbuf = Me.scmdbuf & Me.sWhereString

        ' The order text is appended only when it is not blank; an empty Order gives "" from
        ' GetOrderString and no ORDER BY.
        If Me.orderString.TrimEnd(" "c) <> "".TrimEnd(" "c) Then
            Me.scmdbuf = Me.scmdbuf & Me.orderString
        End If

        Me.cmUsersSelect3 = Me.connDefault.GetNewCommand(Me.scmdbuf, False)
        Me.cmUsersSelect3.ErrorMask = Me.cmUsersSelect3.ErrorMask Or ErrorMask.NoErrors
        ' CloseConnection ties the connection to the returned reader, so closing the reader also
        ' closes the connection. NoErrors is OR-ed into the existing mask, which keeps its other
        ' flags.
        Me.UsersSelect3 = Me.cmUsersSelect3.ExecuteReader(CommandBehavior.CloseConnection)

        Return UsersSelect3
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        ' m_Disposed makes repeated calls do nothing. The nested Finally blocks still close the
        ' connection and dispose the DataStore if closing the reader throws.
        If Not Me.m_Disposed Then
            Me.m_Disposed = True
            Try
                If Me.UsersSelect3 IsNot Nothing Then Me.UsersSelect3.Close()
            Finally
                Try
                    If Me.connDefault IsNot Nothing Then Me.connDefault.Close()
                Finally
                    Me.Cleanup()
                End Try
            End Try
        End If
    End Sub

    Public Sub Close()
        Me.Dispose()
    End Sub

    ''' <summary>
    ''' Holds one ORDER BY entry: the enum column, its direction and its SQL text, which is resolved
    ''' from attributeNames when the entry is created.
    ''' </summary>
    Public Class OrderAttribute

        Public OrderAttributeName As dpPractitionerListDataReader.Attribute

        Public OrderAttributeAscending As Boolean

        Public OrderAttributeString As String

        Public Sub New(ByVal orderAttributeName As dpPractitionerListDataReader.Attribute, ByVal orderAttributeAscending As Boolean)
            MyBase.New()
            Me.OrderAttributeName = orderAttributeName
            Me.OrderAttributeAscending = orderAttributeAscending
            Me.OrderAttributeString = attributeNames(Me.OrderAttributeName)
        End Sub

        ''' <summary>
        ''' Without a direction argument, the entry sorts ascending.
        ''' </summary>
        Public Sub New(ByVal orderAttributeName As dpPractitionerListDataReader.Attribute)
            MyBase.New()
            Me.OrderAttributeName = orderAttributeName
            Me.OrderAttributeAscending = True
            Me.OrderAttributeString = attributeNames(Me.OrderAttributeName)
        End Sub

    End Class

    Public Enum Attribute
        UserID
        AccessLevelID
    End Enum

    ''' <summary>
    ''' For example, one ascending AccessLevelID entry gives " ORDER BY  [AccessLevelID]" for True
    ''' and " ORDER BY  [AccessLevelID] DESC" for False. Later entries are joined with ", ". Passing
    ''' False reverses the direction of every entry.
    ''' </summary>
    Public Shared Function GetOrderString(ByVal ListOrder As ArrayList, ByVal AscendingOrder As Boolean) As String
        Dim oa As OrderAttribute
        Dim orderString As String = ""
        Dim sTempString As String = ""
        If ListOrder.Count > 0 Then
            sTempString = " ORDER BY "
        End If

        For Each oa In ListOrder
            If oa.OrderAttributeAscending = AscendingOrder Then
                orderString = orderString & sTempString & " " & oa.OrderAttributeString
            Else
                orderString = orderString & sTempString & " " & oa.OrderAttributeString & " " & "DESC"
            End If
            sTempString = ", "
        Next

        Return orderString

    End Function


    Public Property Order() As ArrayList
        Get
            Return Me.orderArray
        End Get
        Set(ByVal Value As ArrayList)
            Me.orderArray = Value
        End Set
    End Property

    ''' <summary>
    ''' This is the default sort; assigning Order before Open replaces it.
    ''' </summary>
    Private Sub Init_order_Users()
        Me.Order = New ArrayList()
        Me.Order.Add(New OrderAttribute(dpPractitionerListDataReader.Attribute.AccessLevelID, True))
    End Sub


    Protected Sub Cleanup()
        If Me.dsDefault IsNot Nothing Then Me.dsDefault.Dispose()
    End Sub

    Private Sub Initialize()
        Me.m_Disposed = False
        Me.scmdbuf = ""
        Me.sWhereString = ""

    End Sub
End Class

End Namespace
