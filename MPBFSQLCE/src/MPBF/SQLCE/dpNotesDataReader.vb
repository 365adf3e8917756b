Imports Deklarit.Data
Imports System.Data
Imports System.Data.SqlServerCe

Namespace MPBF.SQLCE
    ''' <summary>
    ''' Opens a forward-only reader over the same query the adapter uses. The caller reads the
    ''' returned reader, then calls Dispose or Close to release the reader, connection and data
    ''' store.
    ''' </summary>
    Public Class dpNotesDataReader
        Implements System.IDisposable


        Private filterCondition As String
        Private filterString As String
        Private filterStringCond As String
        Private orderString As String
        Private reverseOrderString As String
        Private orderArray As System.Collections.ArrayList

        Dim scmdbuf as String
        Dim m_WhereString as String
        Private m_Disposed as Boolean

        Private dsDefault as Deklarit.Data.DataStore
        Private connDefault as ReadWriteConnection
        Private cmNotesSelect3 as ReadWriteCommand
        Private NotesSelect3 as System.Data.IDataReader
        ''' <summary>
        ''' Indexed by Attribute value, so the order here must match the enum.
        ''' </summary>
        Private  Shared attributeNames() as String = New String() {"[NoteGUID]", "[UserID]", "[NoteText]", "[NoteCreated]", "[IsPublic]", "[NoteDate]", "[SendToUserID]", "[SendAsPopup]", "[UserAcknowledged]", "[UserAcknowledgedTime]"}

        Enum Attribute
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
            public class OrderAttribute
                Public OrderAttributeName as Attribute
                Public OrderAttributeAscending as Boolean
                Public OrderAttributeString as String

                Public Sub New (orderAttributeName as Attribute , _
                                orderAttributeAscending as Boolean )
                    Me.OrderAttributeName = orderAttributeName
                    Me.OrderAttributeAscending = orderAttributeAscending
                    Me.OrderAttributeString = dpNotesDataReader.attributeNames(Me.OrderAttributeName)
                End Sub
                Public Sub New (orderAttributeName As Attribute)

                    Me.OrderAttributeName = orderAttributeName
                    Me.OrderAttributeAscending = True
                    Me.OrderAttributeString = dpNotesDataReader.attributeNames(Me.OrderAttributeName)
                End Sub
             END class

        ''' <summary>
        ''' Order starts empty, so there is no ORDER BY until the caller fills it.
        ''' </summary>
        Sub New()
            Me.Init_order_Notes()
            Me.orderString = GetOrderString(Me.Order, True)
            Me.reverseOrderString = GetOrderString(Me.Order, False)
        End Sub

        ''' <summary>
        ''' Runs on every Open: it builds a new DataStore, rebuilds the order strings from the
        ''' current Order and clears m_Disposed, so the instance can be opened again after Dispose.
        ''' </summary>
        Private Sub init_reader()
            If dsDefault IsNot Nothing Then Dispose()

            Me.Initialize()
            Me.orderString = GetOrderString(Me.Order, True)
            Me.reverseOrderString = GetOrderString(Me.Order, False)
            ' Establish the data store
            Me.dsDefault = New Deklarit.Data.DataStore(New Deklarit.Data.SqlCeHandler, Configuration.ConnectionString, vellaLix.MPBF.SQLCE.DeklaritTransaction.TransactionSlotName)
            Me.m_Disposed = false

        End Sub

        Public Overloads Function Open(ByVal userID as Integer , ByVal sendToUserID as Integer , ByVal noteDate as DateTime) As IDataReader

            Me.init_reader()
            ' No transaction is passed here, unlike the adapter.
            connDefault = dsDefault.GetReadWriteConnection
            m_WhereString =  " WHERE " + filterString + "  ( ( ( [UserID] = ? or [IsPublic] = 1) and [NoteDate] = ?) or ( [SendToUserID] = ? and [SendAsPopup] = 1 and [UserAcknowledged] = 0) )"
            Dim whereClause as String = m_WhereString
            Me.scmdbuf = "SELECT [NoteGUID], [UserID], [NoteText], [NoteCreated], [IsPublic], [NoteDate], [SendToUserID], [SendAsPopup], [UserAcknowledged], [UserAcknowledgedTime] FROM [Notes]" + whereClause + " " + Me.orderString + "  "
            cmNotesSelect3 = connDefault.GetNewCommand(scmdbuf,False)
            If cmNotesSelect3.IDbCommand.Parameters.Count = 0 Then
                cmNotesSelect3.IDbCommand.Parameters.Add(new SqlCeParameter("UserID", SqlDbType.Int))
                cmNotesSelect3.IDbCommand.Parameters.Add(new SqlCeParameter("NoteDate", SqlDbType.DateTime))
                cmNotesSelect3.IDbCommand.Parameters.Add(new SqlCeParameter("SendToUserID", SqlDbType.Int))
            End If
            cmNotesSelect3.SetParameter(0 ,userID)
            cmNotesSelect3.SetParameterDateObject(1 ,noteDate)
            cmNotesSelect3.SetParameter(2 ,sendToUserID)
            cmNotesSelect3.ErrorMask = (cmNotesSelect3.ErrorMask) Or (ErrorMask.MaskRowNotFound)
            ' With CloseConnection, closing the returned reader also closes its connection.
            NotesSelect3 = cmNotesSelect3.ExecuteReader(CommandBehavior.CloseConnection)

            Return NotesSelect3

        End Function
#Region "  Implementation of IDisposable Pattern"

        Public Sub Dispose() Implements IDisposable.Dispose
            ' The flag is set first, so repeated Dispose or Close calls do nothing. The nested
            ' Finally blocks release the connection and the data store even if an earlier close
            ' throws.
            If Not (m_Disposed) Then
                m_Disposed = True
                Try
                    If NotesSelect3 IsNot Nothing Then NotesSelect3.Close()
                Finally
                    Try
                        If Me.connDefault IsNot Nothing Then Me.connDefault.Close()
                    Finally
                        Cleanup()
                    End Try
                End Try
            End If
        End Sub

        Public Sub Close()
            Dispose()
        End Sub
#End Region

      Public Property Order() As System.Collections.ArrayList
            Get
                Return Me.orderArray
            End Get
            Set(ByVal Value As System.Collections.ArrayList)
                Me.orderArray = Value
            End Set
        End Property

        ''' <summary>
        ''' Same rules as the adapter's version. ListOrder must not be Nothing, an empty list gives
        ''' "", and False flips the direction of every term.
        ''' </summary>
        Public Shared Function GetOrderString(ByVal ListOrder As ArrayList, _
                                              ByVal AscendingOrder As Boolean) As String
            Dim currentOrder As OrderAttribute
            Dim orderClause As String
            Dim spaceBar As String

            orderClause = ""
            spaceBar = ""
            If ListOrder.Count > 0 Then
                spaceBar = " ORDER BY "
            End If
            For Each currentOrder In ListOrder
                If currentOrder.OrderAttributeAscending = AscendingOrder Then
                    orderClause = orderClause & spaceBar & " " & currentOrder.OrderAttributeString
                Else
                    orderClause = orderClause & spaceBar & " " & currentOrder.OrderAttributeString & " DESC"
                End If
                spaceBar = ", "
            Next
            Return orderClause
        End Function

       
        ' Filter
        Public Property Filter() As String
            Get
                Return Me.filterCondition
            End Get
            Set(ByVal Value As String)
                Me.filterCondition = Value
                Me.filterString = Deklarit.Data.QueryHelper.AddFilterString(Me.filterCondition)
            End Set
        End Property


        Private Sub Init_order_Notes()
                ' create the ArrayList 
                Me.Order = New System.Collections.ArrayList
        End Sub

         Public Shared Function GetAttributeName(ByVal attribute As dpNotesDataReader.Attribute) As String
            Return attributeNames(attribute)
        End Function

       protected Sub Cleanup()
            If dsDefault IsNot Nothing Then dsDefault.Dispose()
        End Sub


        private sub Initialize()
            '
            '	Initialization of fields with default values
            '
            m_Disposed = False
            scmdbuf = ""
            Me.m_WhereString =  ""
        End Sub

    End Class
End Namespace
