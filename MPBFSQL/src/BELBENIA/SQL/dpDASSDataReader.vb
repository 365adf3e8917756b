' Opens a forward-only reader over consultation rows joined to their appointments for one client,
' with an optional caller filter and sort order. Open builds a fresh DataStore through init_reader
' and gets a connection. It then assembles the SELECT from the filter fragment, the fixed client
' condition and the ORDER BY text built from Order, binds the client GUID as a parameter and
' returns the reader. The caller reads it and then calls Close or Dispose, which closes the
' reader, then the connection, then the store. Filter and Order must be set before Open, because
' the SQL text is composed only there.
Imports System.Data.SqlClient
Imports System.Data
Imports Deklarit.Data

Namespace MPBF.SQL
Public Class dpDASSDataReader
    Implements IDisposable

    ''' <summary>
    ''' Describes one sort key. The constructor resolves the SQL column text by indexing the shared
    ''' attributeNames array with the enum value, so Attribute.AppointmentDate (1) yields
    ''' T2.[AppointmentDate].
    ''' </summary>
    Public Class OrderAttribute
        Public OrderAttributeName As Attribute
        Public OrderAttributeAscending As Boolean
        Public OrderAttributeString As String

        Public Sub New(ByVal orderAttributeName As Attribute, _
                       ByVal orderAttributeAscending As Boolean)
            Me.OrderAttributeName = orderAttributeName
            Me.OrderAttributeAscending = orderAttributeAscending
            Me.OrderAttributeString = attributeNames(OrderAttributeName)
        End Sub

        Public Sub New(ByVal orderAttributeName As Attribute)
            Me.OrderAttributeName = orderAttributeName
            Me.OrderAttributeAscending = True
            Me.OrderAttributeString = attributeNames(OrderAttributeName)
        End Sub
    End Class

    ''' <summary>
    ''' Each value is a position in attributeNames, so adding or reordering a member needs the
    ''' matching change in that array.
    ''' </summary>
    Public Enum Attribute
        ClientGUID = 0
        AppointmentDate = 1
        CNumeric61 = 2
        CNumeric62 = 3
        CNumeric63 = 4
        CNumeric64 = 5
        CNumeric65 = 6
        CNumeric66 = 7
    End Enum

    Private filterCondition As String
    Private filterString As String
    Private filterStringCond As String
    Private orderString As String
    Private reverseOrderString As String
    Private orderArray As ArrayList
    Private scmdbuf As String
    Private m_WhereString As String
    Private m_Disposed As Boolean

    Dim dsDefault As Deklarit.Data.DataStore
    Dim connDefault As Deklarit.Data.ReadWriteConnection
    Dim cmConsultationSelect3 As Deklarit.Data.ReadWriteCommand
    Dim ConsultationSelect3 As System.Data.IDataReader


    ''' <summary>
    ''' These order strings come from the empty default Order and are rebuilt in init_reader on
    ''' every Open, so Order may still be changed any time before Open.
    ''' </summary>
    Sub New()
        Init_order_Consultation()
        orderString = GetOrderString(Me.Order, True)
        reverseOrderString = GetOrderString(Me.Order, False)

    End Sub

    ''' <summary>
    ''' Creates a new DataStore for every Open, which Cleanup later disposes. Initialize clears
    ''' m_Disposed so the next Dispose does its work again.
    ''' </summary>
    Private Sub init_reader()

        Initialize()

        orderString = GetOrderString(Me.Order, True)
        reverseOrderString = GetOrderString(Me.Order, False)

        dsDefault = New Deklarit.Data.DataStore(New Deklarit.Data.SqlServer2005Handler, _
                                          "System.Data.SqlClient", _
                                          SQL.Configuration.ConnectionString, DeklaritTransaction.TransactionSlotName)

        m_Disposed = False
    End Sub


    Public Function Open(ByVal clientGUID As System.Guid) As IDataReader
        ' A repeated Open first releases whatever the previous Open still holds. On the first call
        ' dsDefault is still Nothing and nothing is released.
        If dsDefault IsNot Nothing Then Dispose()
        init_reader()

        connDefault = dsDefault.GetReadWriteConnection

        ' The Filter fragment sits directly before the fixed client condition with no separator
        ' added here. With no Filter set, filterString is Nothing, which concatenates as empty.
        m_WhereString = " WHERE " & filterString & "  " & "T2.[ClientGUID] = @ClientGUID"

        ' With the default empty Order, orderString is empty and rows come back in no guaranteed
        ' order.
        scmdbuf = "SELECT " & "TM1.[ConsultationGUID], T2.[ClientGUID], T2.[AppointmentDate], TM1.[CNumeric61], TM1.[CNumeric62], TM1.[CNumeric63], TM1.[CNumeric64], TM1.[CNumeric65], TM1.[CNumeric66], TM1.[AppointmentGUID]" & " FROM ([Consultation] TM1 INNER JOIN [Appointments] T2 ON T2.[AppointmentGUID] = TM1.[AppointmentGUID])" & m_WhereString & " " & orderString & "  "
        Me.cmConsultationSelect3 = connDefault.GetCommand(scmdbuf, False)
        ' The parameter is added only when the command has none, so a command returned with it
        ' already present gets no duplicate. SetParameter(0, ...) below relies on it being the
        ' first parameter.
        If cmConsultationSelect3.IDbCommand.Parameters.Count = 0 Then
            Me.cmConsultationSelect3.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@ClientGUID", DbType.Guid))
        End If
        DirectCast(Me.cmConsultationSelect3, Deklarit.Data.Command).SetParameter(0, clientGUID)
        Me.cmConsultationSelect3.ErrorMask = cmConsultationSelect3.ErrorMask Or ErrorMask.NoMoreRows

        ' CloseConnection ties the connection to the returned reader, so closing the reader alone
        ' also closes connDefault.
        ConsultationSelect3 = cmConsultationSelect3.ExecuteReader(CommandBehavior.CloseConnection)

        Return ConsultationSelect3

    End Function

    ''' <summary>
    ''' Each later step runs in a Finally, so a failure closing the reader still closes the
    ''' connection and disposes the store. m_Disposed turns repeat calls into no-ops until the next
    ''' Open resets it.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        If Not m_Disposed Then
            m_Disposed = True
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

    Public Sub Close()
        Dispose()
    End Sub


#Region "Order Property"

    Public Property Order() As ArrayList
        Get
            Return (orderArray)
        End Get
        Set(ByVal Value As ArrayList)
            orderArray = Value
        End Set
    End Property

#End Region

#Region "GetOrderString Function"
    ''' <summary>
    ''' Builds the ORDER BY clause; True keeps each key's own direction and False flips it. Example:
    ''' ClientGUID ascending plus AppointmentDate descending gives " ORDER BY  T2.[ClientGUID],
    ''' T2.[AppointmentDate] DESC" for True and the DESC on the first key instead for False. An
    ''' empty list gives an empty string.
    ''' </summary>
    Public Overloads Shared Function GetOrderString(ByVal ListOrder As ArrayList, _
        ByVal AscendingOrder As Boolean) As String

        Dim theString As String = ""
        Dim nextSep As String = ""
        If ListOrder.Count > 0 Then
            nextSep = " ORDER BY "
        End If

        Dim theAttribute As OrderAttribute
        For Each theAttribute In ListOrder

            If theAttribute.OrderAttributeAscending = AscendingOrder Then
                theString = theString & nextSep & " " & theAttribute.OrderAttributeString
            Else
                theString = theString & nextSep & " " & theAttribute.OrderAttributeString & " DESC"
            End If

            nextSep = ", "
        Next

        Return (theString)
    End Function
#End Region

#Region "Filter property for Consultation"
    ''' <summary>
    ''' Only the derived filterString reaches the SQL; the raw condition is kept just for the
    ''' getter.
    ''' </summary>
    Public Property Filter() As String
        Get
            Return filterCondition
        End Get
        Set(ByVal Value As String)

            filterCondition = Value
            filterString = QueryHelper.AddFilterString(filterCondition)

        End Set
    End Property
#End Region

#Region "Initialize order for ConsultationReader"

    Private Sub Init_order_Consultation()
        Me.Order = New ArrayList


    End Sub
#End Region

#Region "GetAttributeName Function"
    Public Shared Function GetAttributeName(ByVal attribute As Attribute) As String
        Return (attributeNames(attribute))
    End Function
#End Region

#Region "Cleanup code."

    Protected Sub Cleanup()
        If dsDefault IsNot Nothing Then dsDefault.Dispose()
    End Sub

#End Region

#Region "Initialize Reader Fields."
    Private Sub Initialize()
        m_Disposed = False
        scmdbuf = ""
        Me.m_WhereString = ""
    End Sub
#End Region


#Region "Reader Properties Attributes"
    Private Shared attributeNames() As String = {"T2.[ClientGUID]", _
                                                "T2.[AppointmentDate]", _
                                                "TM1.[CNumeric61]", _
                                                "TM1.[CNumeric62]", _
                                                "TM1.[CNumeric63]", _
                                                "TM1.[CNumeric64]", _
                                                "TM1.[CNumeric65]", _
                                                "TM1.[CNumeric66]"}
#End Region


End Class
End Namespace
