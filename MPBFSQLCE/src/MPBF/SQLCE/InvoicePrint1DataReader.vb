' Opens a forward-only reader over the current referrals of one client, each joined with its
' referral reason, its referrer, and the referrer's title, postcode and state region. Open builds
' the SQL from three pieces of instance state: the optional Filter text, the ORDER BY text that
' GetOrderString builds from the Order list (ClientGUID ascending by default), and one ClientGUID
' parameter. Each Open first releases any DataStore and connection left from an earlier Open, so
' one instance serves one reader at a time. Dispose, or Close, closes the reader, then the
' connection, then the DataStore, in that order.
Option Strict On
Option Explicit On

Imports System.Data
Imports System.Data.SqlServerCe
Imports Deklarit.Data
Imports vellaLix.MPBF.SQLCE.Configuration

Namespace MPBF.SQLCE

Public Class InvoicePrint1DataReader
    Implements IDisposable


    ''' <summary>
    ''' Dispose sets this first, so repeated calls do nothing; init_reader clears it when Open
    ''' starts over.
    ''' </summary>
    Private m_Disposed As Boolean
    ''' <summary>
    ''' Created by init_reader, not by the constructor, so nothing touches the database until Open.
    ''' Cleanup releases it.
    ''' </summary>
    Private dsDefault As DataStore

    ''' <summary>
    ''' Sets the default order to ClientGUID ascending and builds its ORDER BY text; no connection
    ''' or DataStore exists yet.
    ''' </summary>
    Public Sub New()
        Init_order_Referral()

        orderString = GetOrderString(Order, True)
        reverseOrderString = GetOrderString(Order, False)

    End Sub

    ''' <summary>
    ''' Runs at the start of every Open. A DataStore left from an earlier Open means a reader and
    ''' connection may still be live, so Dispose closes them before the fields are reset. The order
    ''' text is rebuilt here, so changes made to Order after construction apply at the next Open.
    ''' </summary>
    Private Sub init_reader()
        If dsDefault IsNot Nothing Then Dispose()
        Initialize()

        orderString = GetOrderString(Order, True)
        reverseOrderString = GetOrderString(Order, False)

        dsDefault = New DataStore(New SqlCeHandler(), ConnectionString, DeklaritTransaction.TransactionSlotName)
        m_Disposed = False
    End Sub

    Private connDefault As ReadWriteConnection
    Private cmReferralSelect3 As ReadWriteCommand
    Private ReferralSelect3 As IDataReader
    ''' <summary>
    ''' Returns the same reader it keeps in ReferralSelect3, so disposing this object also closes
    ''' the reader handed to the caller. A second Open closes the previous reader first.
    ''' </summary>
    Public Function Open(ByVal clientGUID As Guid) As IDataReader
        init_reader()

        connDefault = dsDefault.GetReadWriteConnection()

        ' With no Filter set, filterString is Nothing and VB concatenation treats it as empty,
        ' giving " WHERE   (T1.[ClientGUID] = ?) AND ...". Only rows with IsCurrentReferral = 1
        ' are returned.
        m_WhereString = " WHERE " & filterString & "  (T1.[ClientGUID] = ?) AND (T1.[IsCurrentReferral] = 1)"
        ' Column order here matches the Attribute enum values 0 to 31. The extra last column,
        ' ReferrerTitleGUID, sits at ordinal 32 and has no enum member. The LEFT JOINs keep a
        ' referral even when its reason, referrer, title, postcode or state row is absent, and
        ' leave those columns null.
        scmdbuf = "SELECT T1.[ReferralGUID], T1.[ClientGUID], T1.[ReferrerGUID], " & _
          "T1.[ReferralDetails], T1.[ReferralReasonGUID], T1.[ReferralDate], T1.[ReferralDurationMonths], " & _
          "T1.[ReferralDurationNoOfVisits], T1.[IsCurrentReferral], T4.[Title] AS ReferrerTitleDescription, " & _
          "T3.[ReferrerFirstName], T3.[ReferrerLastName], T3.[ReferrerOrganisation], T3.[ReferrerCreated], " & _
          "T3.[ReferrerPhone1], T3.[ReferrerPhone2], T3.[ReferrerFax], T3.[ReferrerAddressLine1], " & _
          "T3.[ReferrerAddressLine2], T3.[ReferrerPostcodeGUID] AS ReferrerPostcodeGUID, " & _
          "T3.[ReferrerProviderID], T2.[ReferralReasonAbbreviation], T2.[ReferralReason], " & _
          "T5.[Suburb] AS ReferrerSuburb, T5.[StateID] AS ReferrerStateID, T5.[Postcode] AS ReferrerPostcode, " & _
          "T6.[StateRegion] AS ReferrerStateRegion, T3.[ReferrerEmail], T1.[EAPReferralNumber], T1.[EAPReferralQtyUsed], " & _
          "T1.[ReferralATAPSNo], T1.[ReferralOrderNo], T3.[ReferrerTitleGUID] AS ReferrerTitleGUID " & _
          "FROM ((((([Referral] T1 " & _
          "LEFT JOIN [ReferralReason] T2 ON T2.[ReferralReasonGUID] = T1.[ReferralReasonGUID]) " & _
          "LEFT JOIN [Referrers] T3 ON T3.[ReferrerGUID] = T1.[ReferrerGUID]) " & _
          "LEFT JOIN [Titles] T4 ON T4.[TitleGUID] = T3.[ReferrerTitleGUID]) " & _
          "LEFT JOIN [Postcode] T5 ON T5.[PostcodeGUID] = T3.[ReferrerPostcodeGUID]) " & _
          "LEFT JOIN [StateRegion] T6 ON T6.[StateID] = T5.[StateID])" & _
          m_WhereString & " " & _
           orderString & "  "

        cmReferralSelect3 = connDefault.GetNewCommand(scmdbuf, False)
        With cmReferralSelect3
            ' The positional ? is bound through this one parameter. It is added only when the
            ' command has none, so a command that already carries it does not get a second one.
            If (.IDbCommand.Parameters.Count = 0) Then
                .IDbCommand.Parameters.Add(New SqlCeParameter("ClientGUID", SqlDbType.UniqueIdentifier))
            End If
            .SetParameter(0, clientGUID)
            .ErrorMask = .ErrorMask Or ErrorMask.NoRecordError
            ' CloseConnection asks for the connection to close when the returned reader closes.
            ReferralSelect3 = .ExecuteReader(CommandBehavior.CloseConnection)
            Return ReferralSelect3
        End With

    End Function

    ''' <summary>
    ''' Each Finally makes the next release step run even if the step before it throws: reader, then
    ''' connection, then DataStore.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        If Not m_Disposed Then
            m_Disposed = True
            Try
                If ReferralSelect3 IsNot Nothing Then ReferralSelect3.Close()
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

    ''' <summary>
    ''' The values index attributeNames and must stay aligned with it, because GetAttributeName and
    ''' OrderAttribute both look columns up by enum value.
    ''' </summary>
    Public Enum Attribute
        ReferralGUID = 0
        ClientGUID = 1
        ReferrerGUID = 2
        ReferralDetails = 3
        ReferralReasonGUID = 4
        ReferralDate = 5
        ReferralDurationMonths = 6
        ReferralDurationNoOfVisits = 7
        IsCurrentReferral = 8
        ReferrerTitleDescription = 9
        ReferrerFirstName = 10
        ReferrerLastName = 11
        ReferrerOrganisation = 12
        ReferrerCreated = 13
        ReferrerPhone1 = 14
        ReferrerPhone2 = 15
        ReferrerFax = 16
        ReferrerAddressLine1 = 17
        ReferrerAddressLine2 = 18
        ReferrerPostcodeGUID = 19
        ReferrerProviderID = 20
        ReferralReasonAbbreviation = 21
        ReferralReason = 22
        ReferrerSuburb = 23
        ReferrerStateID = 24
        ReferrerPostcode = 25
        ReferrerStateRegion = 26
        ReferrerEmail = 27
        EAPReferralNumber = 28
        EAPReferralQtyUsed = 29
        ReferralATAPSNo = 30
        ReferralOrderNo = 31
    End Enum

    ''' <summary>
    ''' One ORDER BY term. Its SQL column text is looked up once from attributeNames when the term
    ''' is constructed, and GetOrderString emits that text. The one-argument constructor sorts
    ''' ascending.
    ''' </summary>
    Public Class OrderAttribute

        Public OrderAttributeName As Attribute
        Public OrderAttributeAscending As Boolean
        Public OrderAttributeString As String

        Public Sub New(ByVal orderAttributeName As InvoicePrint1DataReader.Attribute, ByVal orderAttributeAscending As Boolean)

            Me.OrderAttributeName = orderAttributeName
            Me.OrderAttributeAscending = orderAttributeAscending

            Me.OrderAttributeString = attributeNames(CInt(Me.OrderAttributeName))
        End Sub

        Public Sub New(ByVal orderAttributeName As InvoicePrint1DataReader.Attribute)

            Me.OrderAttributeName = orderAttributeName
            Me.OrderAttributeAscending = True

            Me.OrderAttributeString = attributeNames(CInt(Me.OrderAttributeName))
        End Sub
    End Class

    Private filterCondition As String
    Private filterString As String
    Private filterStringCond As String
    Private orderString As String
    Private reverseOrderString As String

    Private orderArray As ArrayList

    Property Order() As ArrayList
        Get
            Return orderArray
        End Get

        Set(ByVal Value As ArrayList)
            orderArray = Value
        End Set

    End Property

    ''' <summary>
    ''' AscendingOrder True keeps each term's own direction; False flips every term. Example with
    ''' the default Order (ClientGUID ascending): True gives " ORDER BY  T1.[ClientGUID]" and False
    ''' gives " ORDER BY  T1.[ClientGUID] DESC". A second term B adds ",  B". An empty list gives an
    ''' empty string, and a Nothing list throws when Count is read.
    ''' </summary>
    Public Shared Function GetOrderString(ByVal ListOrder As ArrayList, ByVal AscendingOrder As Boolean) As String
        Dim ord As OrderAttribute
        Dim orderString As String = ""
        Dim commaString As String = ""

        If ListOrder.Count > 0 Then
            commaString = " ORDER BY "
        End If

        For Each ord In ListOrder
            If ord.OrderAttributeAscending = AscendingOrder Then
                orderString = orderString & commaString & " " & ord.OrderAttributeString
            Else
                orderString = orderString & commaString & " " & ord.OrderAttributeString & " DESC"
            End If
            commaString = ", "
        Next

        Return orderString
    End Function

    ''' <summary>
    ''' Setting this stores the raw condition and also the text from QueryHelper.AddFilterString,
    ''' which the next Open places right after WHERE.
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

    Private Sub Init_order_Referral()
        Order = New ArrayList
        Order.Add(New OrderAttribute(Attribute.ClientGUID, True))
    End Sub

    ''' <summary>
    ''' Sort terms use the underlying table column, not the alias. For example,
    ''' ReferrerTitleDescription sorts by T4.[Title] and ReferrerSuburb sorts by T5.[Suburb].
    ''' </summary>
    Private Shared attributeNames As String() = {"T1.[ReferralGUID]", _
    "T1.[ClientGUID]", _
    "T1.[ReferrerGUID]", _
    "T1.[ReferralDetails]", _
    "T1.[ReferralReasonGUID]", _
    "T1.[ReferralDate]", _
    "T1.[ReferralDurationMonths]", _
    "T1.[ReferralDurationNoOfVisits]", _
    "T1.[IsCurrentReferral]", _
    "T4.[Title]", _
    "T3.[ReferrerFirstName]", _
    "T3.[ReferrerLastName]", _
    "T3.[ReferrerOrganisation]", _
    "T3.[ReferrerCreated]", _
    "T3.[ReferrerPhone1]", _
    "T3.[ReferrerPhone2]", _
    "T3.[ReferrerFax]", _
    "T3.[ReferrerAddressLine1]", _
    "T3.[ReferrerAddressLine2]", _
    "T3.[ReferrerPostcodeGUID]", _
    "T3.[ReferrerProviderID]", _
    "T2.[ReferralReasonAbbreviation]", _
    "T2.[ReferralReason]", _
    "T5.[Suburb]", _
    "T5.[StateID]", _
    "T5.[Postcode]", _
    "T6.[StateRegion]", _
    "T3.[ReferrerEmail]", _
    "T1.[EAPReferralNumber]", _
    "T1.[EAPReferralQtyUsed]", _
    "T1.[ReferralATAPSNo]", _
    "T1.[ReferralOrderNo]"}

    Public Shared Function GetAttributeName(ByVal attribute As Attribute) As String
        Return attributeNames(CInt(attribute))
    End Function

    ''' <summary>
    ''' The DataStore is disposed only here, and this is reached through Dispose.
    ''' </summary>
    Protected Sub Cleanup()
        If dsDefault IsNot Nothing Then dsDefault.Dispose()
    End Sub

    ''' <summary>
    ''' Clears the SQL text from the previous Open. Filter and Order are not touched, so they
    ''' persist across Opens.
    ''' </summary>
    Private Sub Initialize()
        m_Disposed = False
        scmdbuf = ""
        m_WhereString = ""
    End Sub

    Private scmdbuf As String
    Private m_WhereString As String

End Class 'InvoicePrint1DataReader
End Namespace
