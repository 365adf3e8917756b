' Builds and runs a parameterized SELECT over the Notes table and returns an open reader of
' matching rows. A caller may set Filter and Order first. Open then resets state, builds the WHERE
' and ORDER BY text from them, binds three parameters and executes. Dispose closes the reader,
' then the connection, then the data store. Each step sits in a nested Finally block, so a failure
' in one still runs the rest.
Imports Deklarit.Data
Imports System.Data
Imports System.Data.SqlClient
Imports System.Data.SqlTypes

Namespace MPBF.SQL
Public Class dpNotesDataReader
    Implements IDisposable

    Private filterCondition As String

    Private filterString As String
    Private filterStringCond As String
    Private orderString As String
    Private reverseOrderString As String
    Private orderArray As ArrayList

    Private scmdbuf As String

    Private m_WhereString As String
    Private m_Disposed As Boolean

    Private dsDefault As DataStore
    Private connDefault As ReadWriteConnection

    '--- BEGIN : Command declarations[Notes] ---
    Private cmNotesSelect3 As ReadWriteCommand
    Private NotesSelect3 As IDataReader

    '--- END : Command declarations[Notes] ---


    Public Sub New()

        Init_order_Notes()
        ' Order is still empty here, so both strings are empty; init_reader recomputes them at
        ' Open, so Order changes made after construction still take effect.
        orderString = GetOrderString(Order, True)
        reverseOrderString = GetOrderString(Order, False)

    End Sub

    Private Sub init_reader()

        ' A second Open on the same instance first closes the previous reader and connection.
        If dsDefault IsNot Nothing Then Dispose()
        Initialize()

        orderString = GetOrderString(Order, True)
        reverseOrderString = GetOrderString(Order, False)

        dsDefault = New DataStore(New SqlServer2005Handler(), "System.Data.SqlClient", Configuration.ConnectionString, DeklaritTransaction.TransactionSlotName)
        m_Disposed = False

    End Sub

    Public Overloads Function Open(ByVal userID As Integer, ByVal sendToUserID As Integer, ByVal noteDate As System.DateTime) As IDataReader

        Dim rc As IDataReader

        init_reader()

        connDefault = dsDefault.GetReadWriteConnection()

        ' A Filter that was never set leaves filterString Nothing, which VB concatenates as empty
        ' text. Example: userID 5, sendToUserID 5 returns user 5's notes and public notes on
        ' noteDate, plus every popup note sent to user 5, whatever its date.
        m_WhereString = " WHERE " & filterString & _
        "  ( ( ( TM1.[UserID] = @UserID or TM1.[IsPublic] = 1) and TM1.[NoteDate] = @NoteDate) or ( TM1.[SendToUserID] = @SendToUserID and TM1.[SendAsPopup] = 1) )"

        scmdbuf = "SELECT TM1.[NoteGUID], TM1.[UserID], TM1.[NoteText], TM1.[NoteCreated], TM1.[IsPublic], TM1.[NoteDate], TM1.[SendToUserID], TM1.[SendAsPopup], TM1.[UserAcknowledged], TM1.[UserAcknowledgedTime] FROM [Notes] TM1" & m_WhereString & " " & orderString & "  "


        cmNotesSelect3 = connDefault.GetCommand(scmdbuf, False)

        ' Parameters are added only when the command has none. Positions 0, 1 and 2 below
        ' therefore match @UserID, @NoteDate and @SendToUserID in that order.
        If cmNotesSelect3.IDbCommand.Parameters.Count = 0 Then

            cmNotesSelect3.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@UserID", DbType.Int32))
            cmNotesSelect3.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@NoteDate", DbType.Date))
            cmNotesSelect3.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@SendToUserID", DbType.Int32))

        End If

        cmNotesSelect3.SetParameter(0, userID)
        cmNotesSelect3.SetParameterDateObject(1, noteDate)
        cmNotesSelect3.SetParameter(2, sendToUserID)

        ' The OR keeps any error flags already set and adds exception throwing.
        cmNotesSelect3.ErrorMask = cmNotesSelect3.ErrorMask Or ErrorMask.ThrowException

        ' With CloseConnection, closing the returned reader also closes its connection; Dispose
        ' closes both again if the caller has not.
        NotesSelect3 = cmNotesSelect3.ExecuteReader(System.Data.CommandBehavior.CloseConnection)
        rc = NotesSelect3

        Return rc

    End Function

    'Public disposer.
    Public Sub Dispose() Implements IDisposable.Dispose

        ' The flag makes repeated Dispose or Close calls do nothing until init_reader clears it on
        ' the next Open.
        If Not Me.m_Disposed Then
            Me.m_Disposed = True
            Try
                If Me.NotesSelect3 IsNot Nothing Then Me.NotesSelect3.Close()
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

        Dispose()

    End Sub

    Public Property Order() As ArrayList
        Get

            Return orderArray
        End Get
        Set(ByVal Value As ArrayList)
            orderArray = Value
        End Set
    End Property

    Public Class OrderAttribute

        Public OrderAttributeName As Attribute
        Public OrderAttributeAscending As Boolean
        Public OrderAttributeString As String

        Public Sub New(ByVal attributeName As Attribute, ByVal ascending As Boolean)

            OrderAttributeName = attributeName
            OrderAttributeAscending = ascending
            ' The column text is looked up once, at construction, by indexing attributeNames with
            ' the enum value.
            OrderAttributeString = attributeNames(OrderAttributeName)

        End Sub

        Public Sub New(ByVal attributeName As Attribute)

            OrderAttributeName = attributeName
            OrderAttributeAscending = True
            OrderAttributeString = attributeNames(OrderAttributeName)

        End Sub

    End Class

    ''' <summary>
    ''' Every list item must be an OrderAttribute. Items whose ascending flag matches AscendingOrder
    ''' get no suffix; the others get DESC. Example: [UserID asc, NoteDate desc] with True gives "
    ''' ORDER BY  TM1.[UserID],  TM1.[NoteDate] DESC", and with False gives " ORDER BY  TM1.[UserID]
    ''' DESC,  TM1.[NoteDate]". An empty list gives "".
    ''' </summary>
    Public Shared Function GetOrderString(ByVal ListOrder As ArrayList, ByVal AscendingOrder As Boolean) As String
        Dim OrderStatement As String = ""
        Dim AttributeStatement As String = ""
        Dim AttributeName As OrderAttribute

        If ListOrder.Count > 0 Then
            AttributeStatement = " ORDER BY "
        End If
        For Each AttributeName In ListOrder

            If AttributeName.OrderAttributeAscending = AscendingOrder Then

                OrderStatement = OrderStatement & AttributeStatement & " " & AttributeName.OrderAttributeString

            Else

                OrderStatement = OrderStatement & AttributeStatement & " " & AttributeName.OrderAttributeString & " DESC"

            End If
            AttributeStatement = ", "

        Next

        Return OrderStatement

    End Function

    Public Property Filter() As String
        Get

            Return filterCondition
        End Get
        Set(ByVal Value As String)

            filterCondition = Value
            ' The derived filterString is recomputed on every set and is read only when Open
            ' builds the WHERE clause.
            filterString = QueryHelper.AddFilterString(filterCondition)

        End Set

    End Property

    Private Sub Init_order_Notes()

        Order = New ArrayList

    End Sub

    Public Enum Attribute
        NoteGUID
        UserID
        NoteText
        NoteCreated
        IsPublic
        NoteDate
        SendToUserID
        SendAsPopup
        UserAcknowledged
        UserAcknowledgedTime
    End Enum

    ''' <summary>
    ''' Entries must stay in the same order as the Attribute enum, because enum values index this
    ''' array directly.
    ''' </summary>
    Private Shared attributeNames() As String = New String() {"TM1.[NoteGUID]", "TM1.[UserID]", "TM1.[NoteText]", "TM1.[NoteCreated]", "TM1.[IsPublic]", "TM1.[NoteDate]", "TM1.[SendToUserID]", "TM1.[SendAsPopup]", "TM1.[UserAcknowledged]", "TM1.[UserAcknowledgedTime]"}

    Public Shared Function GetAttributeName(ByVal attributeValue As Attribute) As String
        Return attributeNames(attributeValue)

    End Function

    Protected Sub Cleanup()

        ' dsDefault keeps its reference after disposal, so the next init_reader still sees it as
        ' non-Nothing and calls Dispose first.
        If Me.dsDefault IsNot Nothing Then Me.dsDefault.Dispose()

    End Sub

    Private Sub Initialize()

        ' Clearing the flag here lets the next Dispose release the new reader and connection.
        Me.m_Disposed = False

        Me.scmdbuf = ""
        Me.m_WhereString = ""

    End Sub
End Class
End Namespace
