Imports Deklarit.Data
Imports System.Data
Imports System.Data.SqlServerCe
Imports Deklarit
Imports Deklarit.Utils


Namespace MPBF.SQLCE
    ''' <summary>
    ''' Read-only adapter that fills NotesDataSet.Notes with the user's notes and public notes for
    ''' one day, plus unacknowledged pop-up notes sent to SendToUserID. Update always throws.
    ''' </summary>
    Public Class dpNotesDataAdapter
        Implements System.Data.IDataAdapter
        Implements IdpNotesDataAdapter

        ' Privates Data
        Private dpNotesSet As vellaLix.MPBF.NotesDataSet
        Private daCurrentTransaction As System.Data.IDbTransaction
        Private filterCondition As String
        Private filterString As String
        Private filterStringCond As String
        Private orderString As String
        Private reverseOrderString As String
        Private orderArray As System.Collections.ArrayList
        Private fillDataParameters As SqlCeParameter()

        ' For data readers
        private rowNotes as vellaLix.MPBF.NotesDataSet.NotesRow
        private AV8UserID as Integer
        private AV9SendToU as Integer
        
        ' Declarations for Private Procedures
        private m_RecordCount as Integer
        private m_UserID as Integer
        private m_SendToUserID as Integer
        private scmdbuf as String
        private m_WhereString as String
         private  m_NoteCreated as DateTime 
         private  m_UserAcknowledgedTime as DateTime 
         private  AV10NoteDa as DateTime 
         private  m_NoteDate as DateTime 
        private m__NoteGUIDIsNull as Boolean
        private m__UserIDIsNull as Boolean
        private m__NoteTextIsNull as Boolean
        private m__NoteCreatedIsNull as Boolean
        private m__IsPublicIsNull as Boolean
         private  m_IsPublic as Boolean 
        private m__NoteDateIsNull as Boolean
        private m__SendToUserIDIsNull as Boolean
        private m__SendAsPopupIsNull as Boolean
         private  m_SendAsPopup as Boolean 
        private m__UserAcknowledgedIsNull as Boolean
         private  m_UserAcknowledged as Boolean 
        private m__UserAcknowledgedTimeIsNull as Boolean
         private  m_NoteText as String 
        private m_NoteGUID as Guid
        
        private dsDefault as Deklarit.Data.DataStore
        private resourceManager as System.Resources.ResourceManager
        private resourceManagerTables as System.Resources.ResourceManager
        private connDefault as ReadWriteConnection
        private cmNotesSelect1 as ReadWriteCommand
        private NotesSelect1 as System.Data.IDataReader
        private cmNotesSelect2 as ReadWriteCommand
        private NotesSelect2 as System.Data.IDataReader
        ''' <summary>
        ''' Indexed by Attribute value, so the order here must match the enum; a new attribute has
        ''' to go into both at the same position.
        ''' </summary>
        private  Shared attributeNames() as String = New String() {"[NoteGUID]", "[UserID]", "[NoteText]", "[NoteCreated]", "[IsPublic]", "[NoteDate]", "[SendToUserID]", "[SendAsPopup]", "[UserAcknowledged]", "[UserAcknowledgedTime]"}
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
            ''' <summary>
            ''' One ORDER BY term; the bracketed column name is looked up once, when the term is
            ''' constructed.
            ''' </summary>
            public class OrderAttribute
                  Public OrderAttributeName as Attribute
                  Public OrderAttributeAscending as Boolean 
                  Public OrderAttributeString as String
                  Public Sub New (orderAttributeName as Attribute , _
                                  orderAttributeAscending as Boolean )
                      Me.OrderAttributeName = orderAttributeName
                      Me.OrderAttributeAscending = orderAttributeAscending
                      Me.OrderAttributeString = dpNotesDataAdapter.attributeNames(Me.OrderAttributeName)
                  End Sub
                  Public Sub New (orderAttributeName As Attribute)
                      Me.OrderAttributeName = orderAttributeName
                      Me.OrderAttributeAscending = True
                      Me.OrderAttributeString = dpNotesDataAdapter.attributeNames(Me.OrderAttributeName)
                  End Sub
                END class
                
        ''' <summary>
        ''' Order starts as an empty list, so queries have no ORDER BY until the caller fills it.
        ''' </summary>
        Sub New()
            Me.dsDefault = New Deklarit.Data.DataStore(New Deklarit.Data.SqlCeHandler, Configuration.ConnectionString, vellaLix.MPBF.SQLCE.DeklaritTransaction.TransactionSlotName)
            Me.Init_order_Notes()
            Me.orderString = GetOrderString(Me.Order, True)
            Me.reverseOrderString = GetOrderString(Me.Order, False)

        End Sub

        Public Shadows Property Transaction() As System.Data.IDbTransaction Implements IdpNotesDataAdapter.Transaction
            Get
                Return Me.daCurrentTransaction
            End Get
            Set(ByVal Value As System.Data.IDbTransaction)
                Me.daCurrentTransaction = Value
            End Set
        End Property

        ''' <summary>
        ''' Order
        ''' </summary>
        ''' <value>
        ''' Set an ArrayList of OrderAttribute Instances
        ''' </value>
        ''' <remarks>
        ''' Set this property to an ArrayList to sort the results returned by the data adapter.
        ''' 
        ''' The values of the Attribute enumeration can be used in conjunction with the 
        ''' OrderAttribute class to get the correct ordering of the attributes.
        ''' </remarks>
        Public Shadows Property Order() As System.Collections.ArrayList Implements IdpNotesDataAdapter.Order
            Get
                Return Me.orderArray
            End Get
            Set(ByVal Value As System.Collections.ArrayList)
                Me.orderArray = Value
            End Set
        End Property


        ''' <summary>
        ''' Example: Order = {NoteDate ascending, UserID descending} gives " ORDER BY  [NoteDate],
        ''' [UserID] DESC" for True and " ORDER BY  [NoteDate] DESC,  [UserID]" for False. An empty
        ''' list gives "".
        ''' </summary>
        Public Shared Function GetOrderString(ByVal ListOrder As ArrayList, _
                                              ByVal AscendingOrder As Boolean) As String
            Dim currentOrder As OrderAttribute
            Dim orderClause As String
            Dim spaceBar As String

            orderClause = ""
            spaceBar = ""
            ' ListOrder must not be Nothing, since Count on Nothing throws NullReferenceException.
            If ListOrder.Count > 0 Then
                spaceBar = " ORDER BY "
            End If

            For Each currentOrder In ListOrder
                ' A term is left ascending only when its own flag equals AscendingOrder, so False
                ' flips every term.
                If currentOrder.OrderAttributeAscending = AscendingOrder Then
                    orderClause = orderClause & spaceBar & " " & currentOrder.OrderAttributeString
                Else
                    orderClause = orderClause & spaceBar & " " & currentOrder.OrderAttributeString & " DESC"
                End If
                spaceBar = ", "
            Next
            Return orderClause
        End Function

#Region "BEGIN ADO.NET 1.1 Code"
        ''' <summary>
        ''' The setter ignores its value; the getter always returns Passthrough.
        ''' </summary>
        Public Property MissingMappingAction() As System.Data.MissingMappingAction Implements System.Data.IDataAdapter.MissingMappingAction
            Get
                Return (System.Data.MissingMappingAction.Passthrough)
            End Get
            Set(ByVal Value As MissingMappingAction)
            End Set
        End Property

        Public Property MissingSchemaAction() As System.Data.MissingSchemaAction Implements System.Data.IDataAdapter.MissingSchemaAction
            Get
                Return (System.Data.MissingSchemaAction.Ignore)
            End Get
            Set(ByVal Value As MissingSchemaAction)
            End Set
        End Property

        ''' <summary>
        ''' A new empty collection is returned on each call, so mappings added to it are not kept.
        ''' </summary>
        Public ReadOnly Property TableMappings() As System.Data.ITableMappingCollection Implements System.Data.IDataAdapter.TableMappings
            Get
                Return New System.Data.Common.DataTableMappingCollection()
            End Get
        End Property

        ''' <summary>
        ''' The database is not queried and schemaType is ignored. This only copies the tables
        ''' already in dataSet, giving a zero-length array when it has none.
        ''' </summary>
        Public Overridable Function FillSchema(ByVal dataSet As DataSet, ByVal schemaType As SchemaType) As DataTable() Implements System.Data.IDataAdapter.FillSchema
            Dim schema(dataSet.Tables.Count - 1) As DataTable
            dataSet.Tables.CopyTo(schema, 0)
            Return schema
        End Function

        ''' <summary>
        ''' This adapter only reads.
        ''' </summary>
        Public Overridable Function Update(ByVal dataSet As DataSet) As Integer Implements System.Data.IDataAdapter.Update
            Throw New InvalidOperationException
        End Function

        ''' <summary>
        ''' Created once and then reused. The order is UserID, SendToUserID, NoteDate, which is what
        ''' the Fill(NotesDataSet) overloads read by index. It is not the order of the query
        ''' placeholders.
        ''' </summary>
        Public Overridable Function GetFillParameters() As IDataParameter() Implements System.Data.IDataAdapter.GetFillParameters
            If fillDataParameters Is Nothing Then
                Dim pUserID as SqlCeParameter = New SqlCeParameter("UserID", SqlDbType.Int)
                Dim pSendToUserID as SqlCeParameter = New SqlCeParameter("SendToUserID", SqlDbType.Int)
                Dim pNoteDate as SqlCeParameter = New SqlCeParameter("NoteDate", SqlDbType.DateTime)
                Me.fillDataParameters = New SqlCeParameter() { pUserID ,pSendToUserID ,pNoteDate }
            End If
            Return fillDataParameters
        End Function

        Private Sub SetFillParameters(ByVal userID As Integer, ByVal sendToUserID As Integer, ByVal noteDate As DateTime)
            If fillDataParameters Is Nothing Then
                Me.GetFillParameters()
            End If
            fillDataParameters(0).Value = userID
            fillDataParameters(1).Value = sendToUserID
            fillDataParameters(2).Value = noteDate
        End Sub

        ''' <summary>
        ''' Rows are appended to dataSet.Notes. The return value is always 0, not the number of rows
        ''' added.
        ''' </summary>
        Public Overridable Overloads Function Fill(ByVal dataSet As NotesDataSet, ByVal userID as Integer , ByVal sendToUserID as Integer , ByVal noteDate as DateTime) As Integer Implements IdpNotesDataAdapter.Fill
            Initialize()
            Try
                Me.connDefault = dsDefault.GetReadWriteConnection(Me.daCurrentTransaction)
                Me.dpNotesSet = dataSet
                Me.SetFillParameters(userID, sendToUserID, noteDate)
                AV8UserID = userID
                AV9SendToU = sendToUserID
                AV10NoteDa = DateTimeUtil.ResetTime(noteDate)
                ' Rebuilt on every call so that changes made to Order after construction take effect.
                Me.orderString = GetOrderString(Me.Order, True)
                Me.reverseOrderString = GetOrderString(Me.Order, False)

                ' The Finally disposes the data store even when the query throws.
                Me.executePrivate(0, -1)
            Finally
                Me.Cleanup()
            End Try
            Return 0
        End Function

        ''' <summary>
        ''' startRow is the number of matching rows to skip. maxRows caps the number of rows added.
        ''' </summary>
        Public Overridable Overloads Function FillPage(ByVal dataSet As NotesDataSet, ByVal userID as Integer , ByVal sendToUserID as Integer , ByVal noteDate as DateTime, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IdpNotesDataAdapter.FillPage
            Initialize()
            Try
                Me.connDefault = dsDefault.GetReadWriteConnection(Me.daCurrentTransaction)
                Me.dpNotesSet = dataSet
                Me.SetFillParameters(userID, sendToUserID, noteDate)
                AV8UserID = userID
                AV9SendToU = sendToUserID
                AV10NoteDa = DateTimeUtil.ResetTime(noteDate)
                Me.orderString = GetOrderString(Me.Order, True)
                Me.reverseOrderString = GetOrderString(Me.Order, False)

                Me.executePrivate(startRow, maxRows)
            Finally
                Me.Cleanup()
            End Try
            Return 0
        End Function

        ''' <summary>
        ''' GetRecordCount
        ''' </summary>
        ''' <remarks>
        ''' This function returns the number of records matching the given arguments.
        ''' </remarks>
        Public Overridable Function GetRecordCount(ByVal userID as Integer , ByVal sendToUserID as Integer , ByVal noteDate as DateTime) As Integer Implements IdpNotesDataAdapter.GetRecordCount

            Try
                Me.SetFillParameters(userID, sendToUserID, noteDate)

                Return GetInternalRecordCount(userID, sendToUserID, noteDate)
            Finally
                Me.Cleanup()
            End Try
        End Function

      ''' <summary>
      ''' Filter is applied to this count as to the fill.
      ''' </summary>
      Private Function GetInternalRecordCount(ByVal userID as Integer , ByVal sendToUserID as Integer , ByVal noteDate as DateTime) As Integer
            connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
            '   Declarations for this routine
            
            Dim whereClause as String = " WHERE " + filterString + "  ( ( ( [UserID] = ? or [IsPublic] = 1) and [NoteDate] = ?) or ( [SendToUserID] = ? and [SendAsPopup] = 1 and [UserAcknowledged] = 0) )"
            
            scmdbuf = String.Concat( "SELECT COUNT(*) FROM [Notes]" , whereClause , "  ")
            cmNotesSelect1 = connDefault.GetNewCommand(scmdbuf, false)
            ' Parameters are added only when the command has none. Their values are set again on
            ' every call.
            If cmNotesSelect1.IDbCommand.Parameters.Count = 0 Then
                cmNotesSelect1.IDbCommand.Parameters.Add(New SqlCeParameter("UserID", SqlDbType.Int))
                cmNotesSelect1.IDbCommand.Parameters.Add(New SqlCeParameter("NoteDate", SqlDbType.DateTime))
                cmNotesSelect1.IDbCommand.Parameters.Add(New SqlCeParameter("SendToUserID", SqlDbType.Int))
            End If
            cmNotesSelect1.SetParameter(0, userID)
            cmNotesSelect1.SetParameterDateObject(1, noteDate)
            cmNotesSelect1.SetParameter(2, sendToUserID)
            cmNotesSelect1.ErrorMask = cmNotesSelect1.ErrorMask Or ErrorMask.MaskRowNotFound
            NotesSelect1 = cmNotesSelect1.FetchData
            ' A NULL count is reported as 0.
            If NotesSelect1.IsDBNull(0) Then
                m_RecordCount = 0
            Else
                m_RecordCount = CInt(NotesSelect1.GetInt32(0))
            End If
            NotesSelect1.Close()

            Return m_RecordCount

        End Function

 
        ' ----------- Implementation of interfaces ----------- 
        Public Overridable Overloads Function Fill(ByVal dataSet As DataSet) As Integer Implements System.Data.IDataAdapter.Fill, IdpNotesDataAdapter.Fill
            ' A DataSet of any other type gives Nothing here and is filled through a merge.
            Me.dpNotesSet = TryCast(dataSet, NotesDataSet)
            If Not (Me.dpNotesSet Is Nothing) Then
                Return Fill(Me.dpNotesSet)
            Else
                Me.dpNotesSet = New NotesDataSet
                Fill(Me.dpNotesSet)
                dataSet.Merge(Me.dpNotesSet)
                Return 0
            End If
        End Function

        Public Overridable Overloads Function FillPage(ByVal dataSet As DataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IdpNotesDataAdapter.FillPage
            Me.dpNotesSet = TryCast(dataSet, NotesDataSet)
            If Not (Me.dpNotesSet Is Nothing) Then
                Return FillPage(Me.dpNotesSet, startRow, maxRows)
            Else
                Me.dpNotesSet = New NotesDataSet
                FillPage(Me.dpNotesSet, startRow, maxRows)
                dataSet.Merge(Me.dpNotesSet)
                Return 0
            End If
        End Function

        ''' <summary>
        ''' GetFillParameters must have been called and all three Values set first, otherwise this
        ''' throws ArgumentException. The values round-trip through ToString and Parse, so the date
        ''' text is formatted and parsed with the current culture.
        ''' </summary>
        Public Overridable Overloads Function Fill(ByVal dataSet As vellaLix.MPBF.NotesDataSet) As Integer Implements IdpNotesDataAdapter.Fill
            If Not (fillDataParameters Is Nothing) Then
                Dim returnValue as Integer
                Dim userID as Integer = Integer.Parse(fillDataParameters(0).Value.ToString)
                Dim sendToUserID as Integer = Integer.Parse(fillDataParameters(1).Value.ToString)
                Dim noteDate as DateTime = DateTime.Parse(fillDataParameters(2).Value.ToString)
                returnValue = Fill(dataSet ,userID ,sendToUserID ,noteDate)
            Else
                Throw New ArgumentException()
            End If
            Return 0
        End Function

        Public Overridable Overloads Function FillPage(ByVal dataSet As vellaLix.MPBF.NotesDataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IdpNotesDataAdapter.FillPage
            If Not (fillDataParameters Is Nothing) Then
                Dim userID as Integer = Integer.Parse(fillDataParameters(0).Value.ToString)
                Dim sendToUserID as Integer = Integer.Parse(fillDataParameters(1).Value.ToString)
                Dim noteDate as DateTime = DateTime.Parse(fillDataParameters(2).Value.ToString)
                FillPage(dataSet ,userID ,sendToUserID ,noteDate, startRow, maxRows)
            Else
                Throw New ArgumentException()
            End If
            Return 0
        End Function
#End Region

      ''' <summary>
      ''' Builds the SELECT, skips startRow matching rows, then copies up to maxRows rows into
      ''' dpNotesSet.Notes.
      ''' </summary>
      public Sub executePrivate(ByVal startRow As Integer, ByVal maxRows As Integer)

        '
        '  Declarations for this routine
          m_WhereString =  " WHERE " + filterString + "  ( ( ( [UserID] = ? or [IsPublic] = 1) and [NoteDate] = ?) or ( [SendToUserID] = ? and [SendAsPopup] = 1 and [UserAcknowledged] = 0) )"
        ' filterString goes between WHERE and the fixed condition, and the order string is
        ' appended last.
        scmdbuf = "SELECT [NoteGUID], [UserID], [NoteText], [NoteCreated], [IsPublic], [NoteDate], [SendToUserID], [SendAsPopup], [UserAcknowledged], [UserAcknowledgedTime] FROM [Notes]" + m_WhereString + " " + Me.orderString + "  "
        cmNotesSelect2 = connDefault.GetNewCommand(scmdbuf,False)
        If cmNotesSelect2.IDbCommand.Parameters.Count = 0 Then
            cmNotesSelect2.IDbCommand.Parameters.Add(New SqlCeParameter("UserID", SqlDbType.Int))
            cmNotesSelect2.IDbCommand.Parameters.Add(New SqlCeParameter("NoteDate", SqlDbType.DateTime))
            cmNotesSelect2.IDbCommand.Parameters.Add(New SqlCeParameter("SendToUserID", SqlDbType.Int))
        End If
        ' Bound in the placeholder order UserID, NoteDate, SendToUserID. The date bound is the
        ' value passed through ResetTime in Fill.
        cmNotesSelect2.SetParameter(0 ,AV8UserID)
        cmNotesSelect2.SetParameterDateObject(1 ,AV10NoteDa)
        cmNotesSelect2.SetParameter(2 ,AV9SendToU)
        cmNotesSelect2.ErrorMask = (cmNotesSelect2.ErrorMask) Or (ErrorMask.MaskRowNotFound)
        ' Columns are read before Read() is called, so after FetchData the reader is already on
        ' the first row and HasMoreRows tells whether there is one. A startRow of 0 or less skips
        ' nothing.
        NotesSelect2 = cmNotesSelect2.FetchData()
        ' skip to start of page
        While cmNotesSelect2.HasMoreRows and startRow > 0
                startRow = startRow - 1
            cmNotesSelect2.HasMoreRows = NotesSelect2.Read()
        End While
        ' rowCount counts up from 0, so the maxRows of -1 passed by Fill is never reached and all
        ' rows are copied. A maxRows of 0 copies none. Example: startRow 20 and maxRows 10 add
        ' matching rows 21 to 30.
        Dim rowCount as Integer = 0
        While cmNotesSelect2.HasMoreRows and rowCount <> maxRows
            ' The IsNull flag passed with each getter decides below whether that column is stored
            ' as DBNull.
            m_NoteGUID = dsDefault.Db.GetGuidNE(NotesSelect2,0,m__NoteGUIDIsNull)
            m_UserID = dsDefault.Db.GetInt32(NotesSelect2,1,m__UserIDIsNull)
            m_NoteText = dsDefault.Db.GetString(NotesSelect2,2,m__NoteTextIsNull)
            m_NoteCreated = dsDefault.Db.GetDateTime(NotesSelect2,3,m__NoteCreatedIsNull)
            m_IsPublic = dsDefault.Db.GetBoolean(NotesSelect2,4,m__IsPublicIsNull)
            m_NoteDate = dsDefault.Db.GetDateTimeNE(NotesSelect2,5,m__NoteDateIsNull)
            m_SendToUserID = dsDefault.Db.GetInt32(NotesSelect2,6,m__SendToUserIDIsNull)
            m_SendAsPopup = dsDefault.Db.GetBoolean(NotesSelect2,7,m__SendAsPopupIsNull)
            m_UserAcknowledged = dsDefault.Db.GetBoolean(NotesSelect2,8,m__UserAcknowledgedIsNull)
            m_UserAcknowledgedTime = dsDefault.Db.GetDateTime(NotesSelect2,9,m__UserAcknowledgedTimeIsNull)
            rowNotes = dpNotesSet.Notes.NewNotesRow
            ' IIf evaluates both arguments; these are plain fields, so that has no side effects.
            rowNotes.Item("NoteGUID") = IIf(m__NoteGUIDIsNull, Convert.DBNull, m_NoteGUID)
            rowNotes.Item("UserID") = IIf(m__UserIDIsNull, Convert.DBNull, m_UserID)
            rowNotes.Item("NoteText") = IIf(m__NoteTextIsNull, Convert.DBNull, m_NoteText)
            rowNotes.Item("NoteCreated") = IIf(m__NoteCreatedIsNull, Convert.DBNull, m_NoteCreated)
            rowNotes.Item("IsPublic") = IIf(m__IsPublicIsNull, Convert.DBNull, m_IsPublic)
            rowNotes.Item("NoteDate") = IIf(m__NoteDateIsNull, Convert.DBNull, m_NoteDate)
            rowNotes.Item("SendToUserID") = IIf(m__SendToUserIDIsNull, Convert.DBNull, m_SendToUserID)
            rowNotes.Item("SendAsPopup") = IIf(m__SendAsPopupIsNull, Convert.DBNull, m_SendAsPopup)
            rowNotes.Item("UserAcknowledged") = IIf(m__UserAcknowledgedIsNull, Convert.DBNull, m_UserAcknowledged)
            rowNotes.Item("UserAcknowledgedTime") = IIf(m__UserAcknowledgedTimeIsNull, Convert.DBNull, m_UserAcknowledgedTime)
            AddRowNotes()
            rowCount = rowCount + 1
            cmNotesSelect2.HasMoreRows = NotesSelect2.Read()
        End While
        NotesSelect2.Close()
        Me.Cleanup()

      End Sub

      protected Sub Cleanup()
            dsDefault.Dispose
        End Sub

        ''' <summary>
        ''' AcceptChanges leaves fetched rows Unchanged, not Added, so they do not show up as
        ''' pending inserts.
        ''' </summary>
        Private Sub AddRowNotes()
            dpNotesSet.Notes.AddNotesRow(rowNotes)
            rowNotes.AcceptChanges()
        End Sub

        ' Filter
        Public Shadows Property Filter() As String Implements IdpNotesDataAdapter.Filter
            Get
                Return Me.filterCondition
            End Get
            Set(ByVal Value As String)
                ' The getter returns the raw condition; the query uses the form built by
                ' AddFilterString.
                Me.filterCondition = Value
                Me.filterString = Deklarit.Data.QueryHelper.AddFilterString(Me.filterCondition)
            End Set
        End Property


        Private Sub Init_order_Notes()
                ' create the ArrayList 
                Me.Order = New System.Collections.ArrayList
        End Sub

        Public Shared Function GetAttributeName(ByVal attribute As dpNotesDataAdapter.Attribute) As String
            Return attributeNames(attribute)
        End Function


      ''' <summary>
      ''' Resets the per-row fields before each fill. When no transaction was set explicitly, it
      ''' takes one from the thread's named data slot. That is the same slot name the DataStore is
      ''' created with.
      ''' </summary>
      private sub Initialize()
        resourceManager = Deklarit.Utils.ResourceManager.Instance()
        resourceManagerTables = New System.Resources.ResourceManager("Tables", System.Reflection.Assembly.GetExecutingAssembly())
        AV8UserID = 0
        AV9SendToU = 0
        AV10NoteDa = New DateTime
        scmdbuf = ""
         m_WhereString =  ""
        m_RecordCount = 0
        m__NoteGUIDIsNull = false
        m_NoteGUID = System.Guid.Empty
       
        m__UserIDIsNull = false
        m_UserID = 0
        m__NoteTextIsNull = false
        m_NoteText =  ""
        m__NoteCreatedIsNull = false
        m_NoteCreated = New DateTime
        m__IsPublicIsNull = false
        m_IsPublic = false
        m__NoteDateIsNull = false
        m_NoteDate = New DateTime
        m__SendToUserIDIsNull = false
        m_SendToUserID = 0
        m__SendAsPopupIsNull = false
        m_SendAsPopup = false
        m__UserAcknowledgedIsNull = false
        m_UserAcknowledged = false
        m__UserAcknowledgedTimeIsNull = false
        m_UserAcknowledgedTime = New DateTime
        If Me.Transaction Is Nothing Then
            Me.Transaction = System.Threading.Thread.GetData(System.Threading.Thread.GetNamedDataSlot(DeklaritTransaction.TransactionSlotName))
        End If


        End Sub

       
    End Class
End Namespace
