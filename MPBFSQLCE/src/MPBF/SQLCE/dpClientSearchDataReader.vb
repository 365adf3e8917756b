' Runs a client search against SQL Server Compact and returns an open data reader over the
' matching rows. Open rebuilds the DataStore, builds a SELECT DISTINCT over Phone and Client from
' whichever search arguments are non-empty, appends the ORDER BY that GetOrderString makes from
' the Order list, and executes it. The caller reads the returned reader, then Close or Dispose
' closes that reader, the connection and the DataStore in turn. Set Order before calling Open,
' because the order strings are rebuilt there.
Imports Deklarit.Data
Imports Deklarit.Utils

Namespace MPBF.SQLCE
    Public Class dpClientSearchDataReader
        Implements IDisposable

        ''' <summary>
        ''' Positions match attributeNames: each value indexes the column expression used in ORDER
        ''' BY, so the two lists must keep the same order.
        ''' </summary>
        Public Enum Attribute As Integer
            ClientGUID
            FirstName
            LastName
            PhoneNo
            ClientEntryTypeID
            FriendlyClientID
            PreferredName
        End Enum

        ''' <summary>
        ''' One ORDER BY entry. The column expression is looked up when the entry is constructed, so
        ''' a later change to OrderAttributeName does not change the SQL.
        ''' </summary>
        Public Class OrderAttribute
            Public OrderAttributeName As Attribute
            Public OrderAttributeAscending As Boolean
            Public OrderAttributeString As String

            Public Sub New(ByVal orderAttributeName As Attribute, ByVal orderAttributeAscending As Boolean)
                Me.OrderAttributeName = orderAttributeName
                Me.OrderAttributeAscending = orderAttributeAscending
                OrderAttributeString = attributeNames(CInt(Me.OrderAttributeName))
            End Sub

            Public Sub New(ByVal orderAttributeName As Attribute)
                Me.OrderAttributeName = orderAttributeName
                OrderAttributeAscending = True
                OrderAttributeString = attributeNames(CInt(Me.OrderAttributeName))
            End Sub

        End Class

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
        Private cmPhoneSelect3 As ReadWriteCommand
        ''' <summary>
        ''' The reader that Open hands to the caller, kept here so Dispose can close it.
        ''' </summary>
        Private PhoneSelect3 As System.Data.IDataReader

        Public Sub New()
            Init_order_Phone()

            orderString = GetOrderString(Order, True)
            reverseOrderString = GetOrderString(Order, False)
        End Sub

        ''' <summary>
        ''' Calling Open again on a live instance first closes the previous reader and connection
        ''' through Dispose, then creates a fresh DataStore. m_Disposed is cleared afterwards so the
        ''' next Dispose does its work.
        ''' </summary>
        Private Sub init_reader()
            If dsDefault IsNot Nothing Then Dispose()
            Initialize()

            orderString = GetOrderString(Order, True)
            reverseOrderString = GetOrderString(Order, False)

            dsDefault = New DataStore(New SqlCeHandler, Configuration.ConnectionString, DeklaritTransaction.TransactionSlotName)
            m_Disposed = False
        End Sub

        ''' <summary>
        ''' No string argument may be Nothing, since .Length is read on each. Pass an empty string
        ''' to leave a condition out, and Guid.Empty to skip the GUID match. Only clients with
        ''' ClientEntryTypeID 1 are returned.
        ''' </summary>
        Public Function Open(ByVal clientFirstLastName As String, ByVal firstName As String, ByVal lastName As String, ByVal phoneNo As String, ByVal clientGUID As Guid, ByVal friendlyClientID As String) As System.Data.IDataReader
            init_reader()

            connDefault = dsDefault.GetReadWriteConnection

            scmdbuf = "SELECT DISTINCT T1.[ClientGUID], T2.[FirstName], T2.[LastName], T1.[PhoneNo], T2.[ClientEntryTypeID], T2.[FriendlyClientID], T2.[PreferredName] FROM ([Phone] T1 INNER JOIN [Client] T2 ON T2.[ClientGUID] = T1.[ClientGUID])"
            scmdbuf &= " WHERE (T2.[ClientEntryTypeID] = 1)"

            sWhereString = ""
            ' Apostrophes are doubled so the value stays inside the SQL literal, trailing spaces
            ' are removed, and the value is padded on the right with % to the given width, which
            ' makes a prefix match: Ann matches Anna and Annette. The name here is FirstName, a
            ' space, then LastName.
            If clientFirstLastName.Length <> 0 Then
                sWhereString &= " and (T2.[FirstName] + ' ' + T2.[LastName] like '" & StringUtil.PadRight(StringUtil.RTrim(StringUtil.StringReplace(clientFirstLastName, "'", "''")), 150, "%") & "')"
            End If
            If firstName.Length <> 0 Then
                sWhereString &= " and (T2.[FirstName] like '" & StringUtil.PadRight(StringUtil.RTrim(StringUtil.StringReplace(firstName, "'", "''")), 50, "%") & "')"
            End If
            If lastName.Length <> 0 Then
                sWhereString &= " and (T2.[LastName] like '" & StringUtil.PadRight(StringUtil.RTrim(StringUtil.StringReplace(lastName, "'", "''")), 50, "%") & "')"
            End If
            If phoneNo.Length <> 0 Then
                sWhereString &= " and (T1.[PhoneNo] like '" & StringUtil.PadRight(StringUtil.RTrim(StringUtil.StringReplace(phoneNo, "'", "''")), 15, "%") & "')"
            End If
            ' No escaping is needed, since Guid.ToString yields only hex digits and hyphens.
            If Not Guid.Empty.Equals(clientGUID) Then
                sWhereString &= " and (T1.[ClientGUID] = '" & clientGUID.ToString & "')"
            End If
            If friendlyClientID.Length <> 0 Then
                sWhereString &= " and (T2.[FriendlyClientID] like '" & StringUtil.PadRight(StringUtil.RTrim(StringUtil.StringReplace(friendlyClientID, "'", "''")), 20, "%") & "')"
            End If

            scmdbuf &= sWhereString

            ' ORDER BY is appended only when the list produced a non-blank string. With an empty
            ' Order list, rows come back in whatever order the engine yields.
            If String.Compare(orderString.TrimEnd(" "c), "".TrimEnd(" "c), False, System.Globalization.CultureInfo.CurrentCulture) <> 0 Then
                scmdbuf &= orderString
            End If

            cmPhoneSelect3 = connDefault.GetNewCommand(scmdbuf, False)
            cmPhoneSelect3.ErrorMask = cmPhoneSelect3.ErrorMask Or ErrorMask.RecordNotFound
            ' CloseConnection ties the connection to the reader: closing the returned reader also
            ' closes the connection.
            PhoneSelect3 = cmPhoneSelect3.ExecuteReader(CommandBehavior.CloseConnection)

            Return ((PhoneSelect3))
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
        ''' With AscendingOrder False every direction is flipped, giving the reverse order. For
        ''' [FirstName ascending, LastName descending], True gives ' ORDER BY  T2.[FirstName],
        ''' T2.[LastName] DESC' and False gives ' ORDER BY  T2.[FirstName] DESC,  T2.[LastName]'. An
        ''' empty list gives an empty string, and every element must be an OrderAttribute.
        ''' </summary>
        Public Shared Function GetOrderString(ByVal ListOrder As ArrayList, ByVal AscendingOrder As Boolean) As String
            Dim order_Renamed As OrderAttribute
            Dim OrderString As String = ""
            Dim OrderByComma As String = ""
            If ListOrder.Count > 0 Then
                OrderByComma = " ORDER BY "
            End If
            For Each order_Renamed In ListOrder
                If order_Renamed.OrderAttributeAscending = AscendingOrder Then
                    OrderString &= OrderByComma & " " & order_Renamed.OrderAttributeString
                Else
                    OrderString &= OrderByComma & " " & order_Renamed.OrderAttributeString & " DESC"
                End If
                OrderByComma = ", "
            Next order_Renamed
            Return (OrderString)
        End Function

        Private Sub Init_order_Phone()
            Order = New ArrayList()
        End Sub

        Private Shared attributeNames As String() = {"T1.[ClientGUID]", "T2.[FirstName]", "T2.[LastName]", "T1.[PhoneNo]", "T2.[ClientEntryTypeID]", "T2.[FriendlyClientID]", "T2.[PreferredName]"}

        ''' <summary>
        ''' An enum value outside the defined range raises IndexOutOfRangeException from the array
        ''' lookup.
        ''' </summary>
        Public Shared Function GetAttributeName(ByVal attribute As Attribute) As String
            Return attributeNames(CInt(attribute))
        End Function

        ''' <summary>
        ''' Closes what Open created; what is still Nothing is skipped. A second call returns
        ''' early.
        ''' </summary>
        Public Sub Dispose() Implements IDisposable.Dispose
            ' Checks if the object has already been disposed of.
            ' If so, then it returns. Otherwise it performs the disposal.
            If m_Disposed Then Return
            ' Perform cleanup tasks.
            m_Disposed = True

            ' The nested Try/Finally blocks make each later step run even when an earlier Close
            ' throws, so Cleanup is reached in every case.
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

        ' Method used to call Dispose() from other contexts.
        Public Sub Close()
            Dispose()
        End Sub

        'Cleans up the state of this reader
        Protected Sub Cleanup()
            If dsDefault IsNot Nothing Then dsDefault.Dispose()
        End Sub

        ' Initializes local variables
        Private Sub Initialize()
            m_Disposed = False
            scmdbuf = ""
            sWhereString = ""
        End Sub

    End Class
End Namespace
