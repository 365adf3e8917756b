' Runs a query on the Client table that returns living clients whose date of birth falls in a
' month/day window, whatever the year. Open resets the reader's state and creates a new data
' store. It builds the SELECT with a WHERE clause chosen by comparing startMonth with endMonth,
' appends any ORDER BY text built from Order, and returns the running reader. Dispose closes the
' reader, then the connection, then the data store. Each step sits in a Finally, so a failure in
' one does not skip the next.
Option Strict Off
Option Explicit On

Imports System.Data
Imports Deklarit.Cache
Imports Deklarit.Utils
Imports Deklarit.Security


Imports Deklarit.Common
Imports Deklarit.Data

Namespace MPBF.SQLCE
Public Class dpClientBirthdaysDataReader
	Implements IDisposable
	Dim filterCondition As String
	Dim filterString As String
	Dim filterStringCond As String
	Dim orderString As String
	Dim reverseOrderString As String
	''' <summary>
	''' Backing list for Order. It starts empty, so no ORDER BY is added unless OrderAttribute
	''' entries are put in it before Open, which rebuilds the order strings each time.
	''' </summary>
	Dim orderArray As ArrayList
	Dim scmdbuf As String
	Dim sWhereString As String
	
	''' <summary>
	''' Stops Dispose from running its close sequence twice. init_reader clears it so the same
	''' instance can be opened again.
	''' </summary>
	Dim m_Disposed As Boolean

    Dim dsDefault As DataStore
    Dim connDefault As ReadWriteConnection
    Dim cmClientSelect3 As ReadWriteCommand
	''' <summary>
	''' Kept after it is returned to the caller so that Dispose can close it.
	''' </summary>
	Dim ClientSelect3 As IDataReader

	Public Sub New()
		MyBase.New()
        Init_order_Client()
        ' reverseOrderString flips every entry's direction: ascending entries get DESC and DESC
        ' entries become ascending.
        orderString = GetOrderString(Order, True)
        reverseOrderString = GetOrderString(Order, False)
	End Sub
	
	Private Sub init_reader()
		' If an earlier Open left a data store behind, its reader, connection and store are closed
		' before a new store is made. Dispose does nothing when that instance is already disposed.
		If dsDefault IsNot Nothing Then Dispose()
		Initialize()
        orderString = GetOrderString(Order, True)
        reverseOrderString = GetOrderString(Order, False)
		
		' Obtain Data Stores

        dsDefault = New DataStore(New SqlCeHandler, Configuration.ConnectionString, DeklaritTransaction.TransactionSlotName)
		m_Disposed = False

	End Sub

    Public Function Open(ByVal startMonth As Integer, ByVal startDay As Integer, ByVal endMonth As Integer, ByVal endDay As Integer) As IDataReader
        init_reader()
        connDefault = dsDefault.GetReadWriteConnection
        scmdbuf = "SELECT [ClientGUID], [DateOfBirth], [Deceased], [ClientPractitionerID], [FriendlyClientID], [PreferredName], [AppointmentQtyOnLoad], [LastName], [FirstName] FROM [Client]"
        sWhereString = ""

        '************************************************************************************************************
        '* Check for equal
        '************************************************************************************************************

        If (startMonth = endMonth) Then
            If "".TrimEnd(" ") <> sWhereString.TrimEnd(" ") Then
                sWhereString = sWhereString + " and ([Deceased] = 0 and ( DATEPART( mm,[DateOfBirth]) = " & StringUtil.Str(startMonth, 5, 0) & _
                    " and DATEPART( mm,[DateOfBirth]) = " & StringUtil.Str(endMonth, 5, 0) & _
                 " and DATEPART( dd,[DateOfBirth]) >= " & StringUtil.Str(startDay, 5, 0) & _
                  " and DATEPART( dd,[DateOfBirth]) <= " & StringUtil.Str(endDay, 5, 0) & "))"
            Else
                ' Same month: both month tests check that one month, and the day must lie between
                ' startDay and endDay. For 6/10 to 6/20, 15 June matches and 25 June does not. If
                ' startDay is greater than endDay, no row matches.
                sWhereString = sWhereString + " ([Deceased] = 0 and ( DATEPART( mm,[DateOfBirth]) = " & StringUtil.Str(startMonth, 5, 0) & _
                    " and DATEPART( mm,[DateOfBirth]) = " & StringUtil.Str(endMonth, 5, 0) & _
                           " and DATEPART( dd,[DateOfBirth]) >= " & StringUtil.Str(startDay, 5, 0) & _
                                " and DATEPART( dd,[DateOfBirth]) <= " & StringUtil.Str(endDay, 5, 0) & "))"
            End If
        End If

        ' The first branch matches days from startDay onward in months before endMonth, the
        ' second every day of the months between, and the third days up to endDay in months after
        ' startMonth. For 3/15 to 5/10, 20 March matches the first, 12 April the second, 5 May the
        ' third, and 12 May none.
        If (startMonth < endMonth) Then
            If "".TrimEnd(" ") <> sWhereString.TrimEnd(" ") Then
                sWhereString = sWhereString + " and ([Deceased] = 0 and ( DATEPART( mm,[DateOfBirth]) >= " & StringUtil.Str(startMonth, 5, 0) & " and DATEPART( mm,[DateOfBirth]) <= " & StringUtil.Str(endMonth, 5, 0) & _
                    " and ( ( DATEPART( dd,[DateOfBirth]) >= " & StringUtil.Str(startDay, 5, 0) & " and DATEPART( dd,[DateOfBirth]) <= 31 and DATEPART( mm,[DateOfBirth]) >= " & StringUtil.Str(startMonth, 5, 0) & " and DATEPART( mm,[DateOfBirth]) < " & StringUtil.Str(endMonth, 5, 0) & _
                ") or ( DATEPART( mm,[DateOfBirth]) > " & StringUtil.Str(startMonth, 5, 0) & " and DATEPART( mm,[DateOfBirth]) < " & StringUtil.Str(endMonth, 5, 0) & _
                ") or ( DATEPART( dd,[DateOfBirth]) <= " & StringUtil.Str(endDay, 5, 0) & ") and DATEPART( dd,[DateOfBirth]) >= 1" & _
                        " and DATEPART( mm,[DateOfBirth]) > " & StringUtil.Str(startMonth, 5, 0) & " and DATEPART( mm,[DateOfBirth]) <= " & _
                        StringUtil.Str(endMonth, 5, 0) & ")))"
            Else
                sWhereString = sWhereString + " ([Deceased] = 0 and ( DATEPART( mm,[DateOfBirth]) >= " & StringUtil.Str(startMonth, 5, 0) & " and DATEPART( mm,[DateOfBirth]) <= " & StringUtil.Str(endMonth, 5, 0) & _
                    " and ( ( DATEPART( dd,[DateOfBirth]) >= " & StringUtil.Str(startDay, 5, 0) & " and DATEPART( dd,[DateOfBirth]) <= 31 and DATEPART( mm,[DateOfBirth]) >= " & StringUtil.Str(startMonth, 5, 0) & " and DATEPART( mm,[DateOfBirth]) < " & StringUtil.Str(endMonth, 5, 0) & _
                ") or ( DATEPART( mm,[DateOfBirth]) > " & StringUtil.Str(startMonth, 5, 0) & " and DATEPART( mm,[DateOfBirth]) < " & StringUtil.Str(endMonth, 5, 0) & _
                ") or ( DATEPART( dd,[DateOfBirth]) <= " & StringUtil.Str(endDay, 5, 0) & ") and DATEPART( dd,[DateOfBirth]) >= 1" & _
                        " and DATEPART( mm,[DateOfBirth]) > " & StringUtil.Str(startMonth, 5, 0) & " and DATEPART( mm,[DateOfBirth]) <= " & _
                        StringUtil.Str(endMonth, 5, 0) & ")))"
            End If
        End If

        ' Across the year end: days from startDay onward in startMonth, the months after it and
        ' before endMonth, and days up to endDay in endMonth.
        If (startMonth > endMonth) Then
            ' For 12/20 to 1/10, 25 December passes the startMonth test and 5 January passes the
            ' endMonth test. 15 January fails both, and the tests for months after 12 and before 1
            ' can never be true.
            sWhereString = sWhereString + " ([Deceased] = 0 and ( ( DATEPART( mm,[DateOfBirth]) = " & StringUtil.Str(startMonth, 5, 0) & " and DATEPART( dd,[DateOfBirth]) >= " & StringUtil.Str(startDay, 5, 0) & ") or DATEPART( mm,[DateOfBirth]) > " & StringUtil.Str(startMonth, 5, 0) & _
                " or DATEPART( mm,[DateOfBirth]) < " & StringUtil.Str(endMonth, 5, 0) & " or ( DATEPART( mm,[DateOfBirth]) = " & StringUtil.Str(endMonth, 5, 0) & " and DATEPART( dd,[DateOfBirth]) <= " & StringUtil.Str(endDay, 5, 0) & ")))"
        End If

        ' The three month comparisons cover every pair of months, so one branch always supplies a
        ' clause and WHERE is added.
        If "".TrimEnd(" ") <> sWhereString.TrimEnd(" ") Then
            scmdbuf = scmdbuf + " WHERE " + sWhereString
        End If
        ' When orderString is not empty it already begins with " ORDER BY ", so it is appended as
        ' it is.
        If orderString.TrimEnd(" ") <> "".TrimEnd(" ") Then
            scmdbuf = scmdbuf + orderString
        End If
        cmClientSelect3 = connDefault.GetNewCommand(scmdbuf, False)
        cmClientSelect3.ErrorMask = cmClientSelect3.ErrorMask Or ErrorMask.Lock
        ' CloseConnection ties the connection to the returned reader: closing the reader also
        ' closes the connection. Callers should close the reader or call Close/Dispose on this
        ' object.
        ClientSelect3 = cmClientSelect3.ExecuteReader(CommandBehavior.CloseConnection)
        Return ClientSelect3
    End Function
	
	''' <summary>
	''' The reader is closed before the connection and the data store, and Cleanup runs last even if
	''' an earlier close throws.
	''' </summary>
	Public Sub Dispose() Implements IDisposable.Dispose
		If Not (m_Disposed) Then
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
	
	''' <summary>
	''' Same as Dispose, for callers that expect a Close method.
	''' </summary>
	Public Sub Close()
		Dispose()
	End Sub
	
	
	Public Property Order() As System.Collections.ArrayList
		Get
			return OrderArray
		End Get
		Set
			orderArray = value
		End Set
	End Property
	
	''' <summary>
	''' For [PreferredName ascending, DateOfBirth descending] with AscendingOrder True, the result
	''' is " ORDER BY  [PreferredName],  [DateOfBirth] DESC". With False, the directions swap: "
	''' ORDER BY  [PreferredName] DESC,  [DateOfBirth]". An empty list returns "".
	''' </summary>
	Public Shared Function GetOrderString(ByVal ListOrder As ArrayList, ByVal AscendingOrder As Boolean) As String
		Dim ListAttribute As OrderAttribute
		Dim varstring As String = ""
		Dim varSeparator As String = ""
		If ListOrder.Count > 0 Then
			varSeparator = " ORDER BY "
		End If
		For Each ListAttribute In ListOrder
			If ListAttribute.OrderAttributeAscending = AscendingOrder Then
				varstring = varstring & varSeparator & " " & ListAttribute.OrderAttributeString
			Else
				varstring = varstring & varSeparator & " " & ListAttribute.OrderAttributeString & " DESC"
			End If
			varSeparator = ", "
		Next
		Return varstring
	End Function
	
	Private Sub Init_order_Client()
		Order = New ArrayList
	End Sub
	
	
	''' <summary>
	''' One sort key. Its bracketed column name is looked up from attributeNames when it is built,
	''' and the one-argument constructor makes it ascending.
	''' </summary>
	Public Class OrderAttribute
		Public OrderAttributeName As Attribute
		Public OrderAttributeAscending As Boolean
		Public OrderAttributeString As String
		
		Public Sub New(ByVal orderAttributeName As Attribute, ByVal orderAttributeAscending As Boolean)
			MyBase.New()
			Me.OrderAttributeName = orderAttributeName
			Me.OrderAttributeAscending = orderAttributeAscending
			Me.OrderAttributeString = attributeNames(Me.OrderAttributeName)
		End Sub
		Public Sub New(ByVal orderAttributeName As Attribute)
			MyBase.New()
			Me.OrderAttributeName = orderAttributeName
			Me.OrderAttributeAscending = True
			Me.OrderAttributeString = attributeNames(Me.OrderAttributeName)
		End Sub
	End Class
	
	''' <summary>
	''' Each value is an index into attributeNames, so the two must stay in the same order.
	''' AppointmentQtyOnLoad, LastName and FirstName are selected but have no entry here, so they
	''' cannot be used as sort keys.
	''' </summary>
	Enum Attribute
		ClientGUID = 0
        DateOfBirth = 1
        Deceased = 2
        ClientPractitionerID = 3
        FriendlyClientID = 4
        PreferredName = 5
	End Enum
	
	Private Shared attributeNames As String() = New String() {"[ClientGUID]", "[DateOfBirth]", "[Deceased]", "[ClientPractitionerID]", "[FriendlyClientID]", "[PreferredName]"}


   
	''' <summary>
	''' Returns the bracketed column name for a sort key, as used in the ORDER BY text.
	''' </summary>
	Public Shared Function GetAttributeName(ByVal attribute As Attribute) As String
		Return attributeNames(attribute)
	End Function


    ''' <summary>
    ''' Runs last in Dispose, after the reader and the connection are closed.
    ''' </summary>
    Protected Sub Cleanup()

        'Dispose of Data Stores
        
        If dsDefault IsNot Nothing Then dsDefault.Dispose()
	End Sub	
	
	''' <summary>
	''' Clears the query buffers so that each Open builds its SQL from nothing rather than adding to
	''' the last query.
	''' </summary>
	Private Sub Initialize()
		m_Disposed = False

		scmdbuf = ""
		sWhereString = ""
	End Sub
	
	
End Class
End Namespace
