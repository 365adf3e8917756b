' Builds, runs and cleans up a filtered, sorted query over the Client table and hands back the
' open data reader. The constructor sets the default sort to FirstName then LastName. Open
' rebuilds the data store, turns the non-default arguments into a WHERE clause, appends the
' current sort and executes the query. Dispose and Close release the reader, then the connection,
' then the store. Each call to Open first releases whatever an earlier Open left behind.
Imports System.Collections
Imports System.Data
Imports Deklarit.Data
Imports Deklarit.Utils

Namespace MPBF.SQL

Public Class dpClientListDataReader
    Implements IDisposable


    Public Sub New()
        MyBase.New()
        Init_order_Client()
        orderString = dpClientListDataReader.GetOrderString(Order, True)
        reverseOrderString = dpClientListDataReader.GetOrderString(Order, False)
    End Sub

	Private Sub init_reader()
		' A repeated Open releases the previous reader, connection and store first; Dispose does
		' nothing if they were already released.
		If dsDefault IsNot Nothing Then Dispose()
		Initialize()
		' The sort text is rebuilt on every Open, so a list assigned to Order after construction
		' is used by the next Open.
		orderString = dpClientListDataReader.GetOrderString(Order, True)
		reverseOrderString = dpClientListDataReader.GetOrderString(Order, False)

        dsDefault = New DataStore(New SqlServer2005Handler(), "System.Data.SqlClient", Configuration.ConnectionString, DeklaritTransaction.TransactionSlotName)

		' Cleared so that a later Dispose releases this new store instead of skipping it as
		' already done.
		m_Disposed = False
	End Sub

	Public Enum Attribute
    ClientGUID
    FirstName
    LastName
    ClientEntryTypeID
    PreferredPaymentTypeGUID
    ClientPractitionerID
    FriendlyClientID
    PreferredName
    RedFlag
    RedFlagNote

	End Enum

    ''' <summary>
    ''' Entries follow the Attribute enum's order, because OrderAttribute and GetAttributeName index
    ''' this array by CInt of the enum; a new enum member needs its entry at the same position.
    ''' </summary>
    Private Shared attributeNames() As String = New String(9) {"TM1.[ClientGUID]", _
    "TM1.[FirstName]", _
    "TM1.[LastName]", _
    "TM1.[ClientEntryTypeID]", _
    "TM1.[PreferredPaymentTypeGUID]", _
    "TM1.[ClientPractitionerID]", _
    "TM1.[FriendlyClientID]", _
    "TM1.[PreferredName]", _
    "TM1.[RedFlag]", _
    "TM1.[RedFlagNote]"}


    Dim filterCondition As String
    Dim filterString As String
    Dim filterStringCond As String
    Dim orderString As String
    Dim reverseOrderString As String

    Dim orderArray As ArrayList

	Dim scmdbuf As String
	Dim sWhereString As String

	Dim m_Disposed As Boolean

    Dim dsDefault As DataStore
    Dim connDefault As ReadWriteConnection
    Dim cmClientSelect3 As ReadWriteCommand
    Dim ClientSelect3 As IDataReader


    Public Function Open(ByVal clientEntryTypeID As Integer, ByVal clientPractitionerID As Integer, ByVal includeInactiveClients As Boolean, ByVal clientAndThirdParty As Boolean) As IDataReader
		init_reader()

        connDefault = dsDefault.GetReadWriteConnection

		scmdbuf = "SELECT TM1.[ClientGUID], TM1.[FirstName], TM1.[LastName], TM1.[ClientEntryTypeID], TM1.[PreferredPaymentTypeGUID], TM1.[ClientPractitionerID], TM1.[FriendlyClientID], TM1.[PreferredName], TM1.[RedFlag], TM1.[RedFlagNote], TM1.[Deceased] FROM [Client] TM1"
		sWhereString = ""
		' Zero means no filter; each filter adds " and " only when an earlier one already wrote a
		' condition.
		If clientEntryTypeID <> 0 Then
			If sWhereString.TrimEnd(" "c) <> "" Then
				sWhereString &= " and (TM1.[ClientEntryTypeID] = " & StringUtil.Str(clientEntryTypeID, 5, 0) & ")"
			Else
				sWhereString &= " (TM1.[ClientEntryTypeID] = " & StringUtil.Str(clientEntryTypeID, 5, 0) & ")"
			End If
		End If

		If clientPractitionerID <> 0 Then
            If sWhereString.TrimEnd(" "c) <> "" Then
                ' Rows with no practitioner also match, so ID 7 keeps rows where the column is 7
                ' or NULL.
                sWhereString &= " and (TM1.[ClientPractitionerID] = " & StringUtil.Str(clientPractitionerID, 9, 0) & " or TM1.[ClientPractitionerID] IS NULL)"
            Else
                sWhereString &= " (TM1.[ClientPractitionerID] = " & StringUtil.Str(clientPractitionerID, 9, 0) & " or TM1.[ClientPractitionerID] IS NULL)"
            End If
        End If

        ' When False, only rows whose Deceased column is 0 are returned.
        If includeInactiveClients = False Then
			If sWhereString.TrimEnd(" "c) <> "" Then
				sWhereString = sWhereString + " and (TM1.[Deceased] = 0)"
			Else
				sWhereString = sWhereString + " (TM1.[Deceased] = 0)"
			End If
		End If

		' Joined to the other filters with AND, so a clientEntryTypeID argument and this flag must
		' both hold for a row.
		If clientAndThirdParty = True Then
			If sWhereString.TrimEnd(" "c) <> "" Then
				sWhereString = sWhereString + " and (( TM1.[ClientEntryTypeID] = 1 or TM1.[ClientEntryTypeID] = 3))"
			Else
				sWhereString = sWhereString + " (( TM1.[ClientEntryTypeID] = 1 or TM1.[ClientEntryTypeID] = 3))"
			End If
		End If


		' For practitioner 7 with inactive clients excluded, the clause reads the practitioner
		' condition, then " and (TM1.[Deceased] = 0)".
		If sWhereString.TrimEnd(" "c) <> "" Then
			scmdbuf += " WHERE " & sWhereString
		End If

		If orderString.TrimEnd(" "c) <> "" Then
			scmdbuf += orderString
		End If

        cmClientSelect3 = connDefault.GetCommand(scmdbuf, False)
        cmClientSelect3.ErrorMask = cmClientSelect3.ErrorMask Or ErrorMask.eNotFound

        ' With CloseConnection, closing the returned reader also closes its connection; Dispose
        ' closes both as well.
        ClientSelect3 = cmClientSelect3.ExecuteReader(CommandBehavior.CloseConnection)
        Return ClientSelect3
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
		' The flag turns repeated Dispose or Close calls into no-ops; the nested Finally blocks
		' close the connection even if closing the reader throws, and dispose the store even if
		' that fails too.
		If Not m_Disposed Then
			m_Disposed = True
			Try
				Try
					If ClientSelect3 IsNot Nothing Then ClientSelect3.Close()
				Finally
					If connDefault IsNot Nothing Then connDefault.Close()
				End Try
			Finally
				Cleanup()
			End Try
		End If

    End Sub

    Public Sub Close()
        Dispose()

    End Sub

    Private Sub Init_order_Client()
        Order = New ArrayList
        Order.Add(New OrderAttribute(Attribute.FirstName, True))
        Order.Add(New OrderAttribute(Attribute.LastName, True))
    End Sub

    ''' <summary>
    ''' Used to construct an ordering clause sort key.
    ''' </summary>
    Public Class OrderAttribute
        Public OrderAttributeName As Attribute
        Public OrderAttributeAscending As Boolean
        Public OrderAttributeString As String

        Public Sub New(ByVal orderAttributeName As Attribute, ByVal orderAttributeAscending As Boolean)
            Me.OrderAttributeName = orderAttributeName
            Me.OrderAttributeAscending = orderAttributeAscending
            ' The column text is looked up once, here, from the enum value.
            Me.OrderAttributeString = attributeNames(CInt(Me.OrderAttributeName))
        End Sub

        Public Sub New(ByVal orderAttributeName As Attribute)
            Me.OrderAttributeName = orderAttributeName
            Me.OrderAttributeAscending = True
            Me.OrderAttributeString = attributeNames(CInt(Me.OrderAttributeName))
        End Sub
    End Class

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


    ''' <summary>
    ''' Each key keeps its own direction when AscendingOrder is True and flips it when False. The
    ''' default list with False gives " ORDER BY  TM1.[FirstName] DESC,  TM1.[LastName] DESC". An
    ''' empty list returns "". ListOrder must not be Nothing.
    ''' </summary>
    Public Shared Function GetOrderString(ByVal ListOrder As ArrayList, ByVal AscendingOrder As Boolean) As String
        Dim result As OrderAttribute
        Dim Res As String = ""
        Dim Comma As String = ""
        If ListOrder.Count > 0 Then
            Comma = " ORDER BY "
        End If
        For Each result In ListOrder
            If result.OrderAttributeAscending = AscendingOrder Then
                Res &= Comma & " " & result.OrderAttributeString
            Else
                Res &= Comma & " " & result.OrderAttributeString & " DESC"
            End If
            Comma = ", "
        Next
        Return Res
    End Function

    ''' <summary>
    ''' Entries must be OrderAttribute objects, because GetOrderString casts each item to that type.
    ''' </summary>
    Public Property Order() As ArrayList
        Get
            Return orderArray
        End Get
        Set(ByVal Value As ArrayList)
            orderArray = Value
        End Set
    End Property
End Class
End Namespace
