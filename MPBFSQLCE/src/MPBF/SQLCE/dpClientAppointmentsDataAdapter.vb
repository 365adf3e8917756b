' Loads one client's appointments into the Appointments table of a typed
' dpClientAppointmentsDataSet, each row carrying FriendlyClientID and PreferredName from a join to
' Client, newest start time first by default. Every fill runs Initialize, opens a connection on
' the current transaction, and has executePrivate build the SQL from Filter and Order, skip
' startRow rows and copy up to maxRows rows as accepted DataRows. Overloads without a GUID reuse
' the one held in the shared fill parameter, and overloads taking a plain DataSet fill a temporary
' typed set and merge it in. GetRecordCount counts the same rows without paging; Update is not
' supported.
#If TargetDBMS = "SQLSERVERCE" Then

Imports System
imports System.Data
Imports System.Data.SqlServerCe
Imports Deklarit.Collections
Imports Deklarit.Data
Imports Deklarit.Exceptions
Imports Deklarit.Utils
Imports System.Resources
Imports System.Reflection
Namespace MPBF.SQLCE

    Public Class dpClientAppointmentsDataAdapter
        Implements System.Data.IDataAdapter, IdpClientAppointmentsDataAdapter
        '''<Summary>
        ''' If the object is not initialized from the data at construction time, it has to be initialized by calling the property Filter.
        ''' The code for this property must contain the logic to interrogate the object user interface and 
        ''' create a filter string and parameters based on the values selected in the user interface.
        '''</Summary>
        Public Sub New()
            ' The store is created once per adapter here; Cleanup disposes it at the end of each
            ' fill and count.
            dsDefault = new Deklarit.Data.DataStore(new Deklarit.Data.SqlCeHandler(), Configuration.ConnectionString, DeklaritTransaction.TransactionSlotName)
            Init_order_Appointments
            ' With the default Order this gives " ORDER BY  T1.[AppointmentStartTime] DESC"; each
            ' fill recomputes it from the current Order.
            orderString = GetOrderString(Order, True)
            reverseOrderString = GetOrderString(Order, false)
        End Sub

        Private filterCondition As String
        Private filterString As String
        Private filterStringCond As String

        Private orderString As String
        Private reverseOrderString As String
        Private orderArray As System.Collections.ArrayList

        Private dpClientAppointmentsSet As dpClientAppointmentsDataSet
        ''' <summary>
        ''' Passed to every GetReadWriteConnection call; Initialize fills it from the thread's
        ''' transaction slot when it is Nothing.
        ''' </summary>
        Private daCurrentTransaction as System.Data.IDbTransaction
        ''' <summary>
        ''' One-element array holding the ClientGUID parameter; its Value is the GUID used by the
        ''' Fill and FillPage overloads that take none.
        ''' </summary>
        Private fillDataParameters() As System.Data.SqlServerCe.SqlCeParameter
        Private rowAppointments As dpClientAppointmentsDataSet.AppointmentsRow

        Private m_RecordCount As Integer
        Private scmdbuf As String
        Private m_WhereString As String
        ''' <summary>
        ''' Row buffers: each m_ value is read with its IsNull flag, and the flag decides whether
        ''' the new row gets the value or DBNull.
        ''' </summary>
        Private m_AppointmentStartTime As DateTime
        Private m__ClientGUIDIsNull As Boolean
        Private m__AppointmentGUIDIsNull As Boolean
        Private m__AppointmentStartTimeIsNull As Boolean
        Private m__AppointmentCancelledIsNull As Boolean
        Private m_AppointmentCancelled As Boolean
        Private m__AppointmentGLGUIDIsNull As Boolean
        Private m__FriendlyClientIDIsNull As Boolean
        Private m__PreferredNameIsNull As Boolean
        Private m_FriendlyClientID As String
        Private m_PreferredName As String
        ''' <summary>
        ''' Client GUID bound to the ? of the fill query; set by Fill and FillPage, reset to
        ''' Guid.Empty by Initialize.
        ''' </summary>
        Private AV8ClientG As Guid

        Private m_ClientGUID As Guid
        Private m_AppointmentGUID As Guid
        Private m_AppointmentGLGUID As Guid

        Private dsDefault As Deklarit.Data.DataStore

        Private resourceManager As System.Resources.ResourceManager
        Private resourceManagerTables As System.Resources.ResourceManager

        Private connDefault As Deklarit.Data.ReadWriteConnection
        Private cmAppointmentsSelect1 As Deklarit.Data.ReadWriteCommand
        Private AppointmentsSelect1 As IDataReader
        Private cmAppointmentsSelect2 As Deklarit.Data.ReadWriteCommand
        Private AppointmentsSelect2 As IDataReader

        Public Enum Attribute
            ClientGUID
            AppointmentGUID
            AppointmentStartTime
            AppointmentCancelled
            AppointmentGLGUID
            FriendlyClientID
            PreferredName
        End Enum

        ''' <summary>
        ''' Indexed by the numeric Attribute value, so entries must stay in enum order; e.g.
        ''' Attribute.AppointmentStartTime is 2 and maps to T1.[AppointmentStartTime].
        ''' </summary>
        Private Shared attributeNames() As String = New String() { _
                "T1.[ClientGUID]" _
                , "T1.[AppointmentGUID]" _
                , "T1.[AppointmentStartTime]" _
                , "T1.[AppointmentCancelled]" _
                , "T1.[AppointmentGLGUID]" _
                , "T2.[FriendlyClientID]" _
                , "T2.[PreferredName]" _
                } ' end attributeNames

        Public Property Transaction As IDbTransaction
            get
                return daCurrentTransaction
            end get
            set
                daCurrentTransaction=value
            end set
        End Property

        ''' <summary>
        ''' Fill and FillPage rebuild orderString from this list, so changes affect the next fill;
        ''' it must not be Nothing, since GetOrderString reads its Count.
        ''' </summary>
        Public Property Order As ArrayList
            get
                return orderArray
            end get
            set
                orderArray = value
            end set
        End Property

        Public class OrderAttribute
            Public OrderAttributeName As attribute
            Public OrderAttributeAscending As boolean
            Public OrderAttributeString As string
            Public Sub New(orderAttributeName As attribute, orderAttributeAscending As boolean)
                Me.OrderAttributeName = orderAttributeName
                Me.OrderAttributeAscending = orderAttributeAscending
                Me.OrderAttributeString = attributeNames(CInt(OrderAttributeName))
            End Sub
            Public Sub New(orderAttributeName As attribute)
                Me.OrderAttributeName = orderAttributeName
                Me.OrderAttributeAscending = True
                Me.OrderAttributeString = attributeNames(CInt(OrderAttributeName))
            End Sub
        End Class

        ''' <summary>
        ''' Empty string for an empty list. With AscendingOrder True each entry keeps its direction,
        ''' with False all flip: the default list gives " ORDER BY  T1.[AppointmentStartTime] DESC"
        ''' and " ORDER BY  T1.[AppointmentStartTime]" respectively.
        ''' </summary>
        Public Shared Function GetOrderString(ListOrder As System.Collections.ArrayList, AscendingOrder As Boolean) As String
            Dim res As String
            Dim retval As String
            Dim OrderAttribute As OrderAttribute
            Dim strWhereString As String
            retval = ""
            strWhereString = ""
            If ListOrder.Count > 0 Then
                strWhereString = " ORDER BY "
            End If
            For each OrderAttribute In ListOrder
                If OrderAttribute.OrderAttributeAscending = AscendingOrder Then
                    retval = retval + strWhereString + " " + OrderAttribute.OrderAttributeString
                    strWhereString = ", "
                Else
                    retval = retval + strWhereString + " " + OrderAttribute.OrderAttributeString + " DESC"
                    strWhereString = ", "
                End If
            Next OrderAttribute
            res = retval
            Return res
        End Function

        ''' <summary>
        ''' The setter discards its value; the getter always reports Passthrough.
        ''' </summary>
        Public Property MissingMappingAction As System.Data.MissingMappingAction Implements IDataAdapter.MissingMappingAction
            get
                Return System.Data.MissingMappingAction.Passthrough
            end get
            set(ByVal Value As System.Data.MissingMappingAction)
            end set
        End Property

        ''' <summary>
        ''' Likewise fixed: always Ignore, whatever is assigned.
        ''' </summary>
        Public Property MissingSchemaAction As System.Data.MissingSchemaAction Implements IDataAdapter.MissingSchemaAction
            get
                Return System.Data.MissingSchemaAction.Ignore
            end get
            set(ByVal Value As System.Data.MissingSchemaAction)
            end set
        End Property

        ''' <summary>
        ''' A new empty collection on each read, so mappings added to it are not kept.
        ''' </summary>
        Public ReadOnly Property TableMappings As ITableMappingCollection Implements IDataAdapter.TableMappings
            get
                Return New System.Data.Common.DataTableMappingCollection()
            end get
        End Property

        ''' <summary>
        ''' Adds no schema; returns the tables the set already has, or an empty array when it has
        ''' none.
        ''' </summary>
        Public Overridable Function FillSchema(ByVal dataSet As DataSet, ByVal schemaType As SchemaType) As DataTable() Implements IDataAdapter.FillSchema
            Dim res() As DataTable
            Dim tables(dataSet.Tables.Count - 1) As DataTable 
            dataSet.Tables.CopyTo(tables, 0)
            res = tables
            Return res
        End Function

        Public Overridable Function Update(ByVal dataSet As DataSet) As Integer Implements IDataAdapter.Update
            ' Rows are read-only through this adapter; every Update call throws
            ' InvalidOperationException.
            Throw New InvalidOperationException
        End Function

        ''' <summary>
        ''' Created on first call with no Value, then the same array is returned. A caller may set
        ''' its Value here and then call a Fill or FillPage overload without a GUID.
        ''' </summary>
        Public Overridable Function GetFillParameters() As IDataParameter() Implements IDataAdapter.GetFillParameters
            Dim param As SqlCeParameter
            Dim res() As IDataParameter
            If fillDataParameters Is Nothing Then
                param = New SqlCeParameter
                param.SqlDbType = System.Data.SqlDbType.UniqueIdentifier
                param.ParameterName = "ClientGUID"
                fillDataParameters = new SqlCeParameter() { param }
            End If
            res = fillDataParameters
            Return res
        End Function

        Private Sub SetFillParameters(ByVal clientGUID As Guid)
            ' The GUID is stored on every call; the Fill and FillPage overloads without a GUID
            ' read it back from here.
            If fillDataParameters Is Nothing Then
                GetFillParameters
            End If
            fillDataParameters(0).Value = clientGUID
        End Sub

        ''' <summary>
        ''' Appends rows without clearing the table first. Cleanup in Finally disposes the store
        ''' even if the query fails. Returns 0, not a row count; use GetRecordCount for that.
        ''' </summary>
        Public Overridable Function Fill(ByVal dataSet As dpClientAppointmentsDataSet, ByVal clientGUID As Guid) As Integer Implements IdpClientAppointmentsDataAdapter.Fill
            Initialize()
            Try
                ' Initialize has just set daCurrentTransaction, so it must run before this
                ' connection is taken.
                connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
                dpClientAppointmentsSet = dataSet
                SetFillParameters(clientGUID)
                AV8ClientG = clientGUID
                orderString = GetOrderString(Order, True)
                reverseOrderString = GetOrderString(Order, false)
                ' startRow 0 and maxRows -1 mean no skip and no limit, because the copy loop stops
                ' only when n equals maxRows.
                executePrivate(0, -1)
            Finally
                Cleanup
            End Try

            Return 0
        End Function

        ''' <summary>
        ''' Skips startRow rows, then adds up to maxRows; e.g. startRow 20 and maxRows 10 add rows
        ''' 21 to 30 of the sorted result.
        ''' </summary>
        Public Overridable Function FillPage(ByVal dataSet As dpClientAppointmentsDataSet, ByVal clientGUID As Guid, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IdpClientAppointmentsDataAdapter.FillPage
            Initialize()
            Try
                connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
                dpClientAppointmentsSet = dataSet
                SetFillParameters(clientGUID)
                AV8ClientG = clientGUID
                orderString = GetOrderString(Order, True)
                reverseOrderString = GetOrderString(Order, false)
                executePrivate(startRow, maxRows)
            Finally
                Cleanup
            end try

            Return 0
        End Function

        ''' <summary>
        ''' Does not call Initialize, so the connection uses whatever Transaction is already set,
        ''' which is Nothing until a fill or the caller sets it.
        ''' </summary>
        Public Overridable Function GetRecordCount(ByVal clientGUID As Guid) As Integer Implements IdpClientAppointmentsDataAdapter.GetRecordCount
            Try
                SetFillParameters(clientGUID)
                return GetInternalRecordCount(clientGUID)
            Finally
                Cleanup
            End Try
        End Function

        Private Function GetInternalRecordCount(ByVal clientGUID As Guid) As Integer
            connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
            ' The count uses the same join and Filter as the fill but ignores paging, so it counts
            ' all of the client's appointments that pass the Filter.
            Dim strWherestring As String = " WHERE " + filterString + "  T1.[ClientGUID] = ?"
            scmdbuf = "SELECT COUNT(*) FROM ([Appointments] T1 INNER JOIN [Client] T2 ON T2.[ClientGUID] = T1.[ClientGUID])" & strWherestring & "  "
            cmAppointmentsSelect1 = connDefault.GetNewCommand(scmdbuf, False)
                ' The ? gets its parameter only when the command has none yet, so a command
                ' already carrying one is not given a second.
                If cmAppointmentsSelect1.IDbCommand.Parameters.Count = 0 Then
                    cmAppointmentsSelect1.IDbCommand.Parameters.Add(New SqlCeParameter("ClientGUID", System.Data.SqlDbType.UniqueIdentifier))
                End If

            cmAppointmentsSelect1.SetParameter(0, clientGUID)

            cmAppointmentsSelect1.ErrorMask = cmAppointmentsSelect1.ErrorMask Or Deklarit.Data.ErrorMask.IgnoreNoRecord

            AppointmentsSelect1 = cmAppointmentsSelect1.FetchData()

            ' FetchData leaves the reader on the single result row, so column 0 is read without
            ' calling Read; a null count becomes 0.
            if AppointmentsSelect1.IsDBNull(0) Then
                m_RecordCount = 0
            else
                m_RecordCount = AppointmentsSelect1.GetInt32(0)
            end if


            AppointmentsSelect1.Close

            return m_RecordCount
        End Function

        ''' <summary>
        ''' A typed set goes to the typed overload without a GUID, which needs one stored earlier.
        ''' Any other DataSet gets a temporary typed set, filled the same way and merged in, and 0
        ''' is returned.
        ''' </summary>
        Public Overridable Function Fill(ByVal dataSet As DataSet) As Integer Implements IDataAdapter.Fill, IdpClientAppointmentsDataAdapter.Fill
            dpClientAppointmentsSet = TryCast(dataSet, dpClientAppointmentsDataSet)
            If dpClientAppointmentsSet IsNot Nothing Then
                Return Fill(dpClientAppointmentsSet)
            Else
                dpClientAppointmentsSet = new dpClientAppointmentsDataSet()
                Fill(dpClientAppointmentsSet)
                dataSet.Merge(dpClientAppointmentsSet)
                Return 0
            End If
        End Function

        ''' <summary>
        ''' Same split as Fill: typed sets are paged directly, other sets through a temporary typed
        ''' set that is merged in.
        ''' </summary>
        Public Overridable Function FillPage(ByVal dataSet As DataSet, startRow as Integer, maxRows as Integer) As Integer Implements IdpClientAppointmentsDataAdapter.FillPage
            dpClientAppointmentsSet = TryCast(dataSet, dpClientAppointmentsDataSet)
            If dpClientAppointmentsSet IsNot Nothing Then
                Return FillPage(dpClientAppointmentsSet, startRow, maxRows)
            Else
                dpClientAppointmentsSet = new dpClientAppointmentsDataSet()
                FillPage(dpClientAppointmentsSet, startRow, maxRows)
                dataSet.Merge(dpClientAppointmentsSet)
                Return 0
            End If
        End Function

        ''' <summary>
        ''' Reuses the GUID in the fill parameter, set by an earlier call or by the caller through
        ''' GetFillParameters, converting via its string form. With no parameter array yet it throws
        ''' ArgumentException.
        ''' </summary>
        Public Overridable Function Fill(ByVal dataSet As dpClientAppointmentsDataSet) As Integer Implements IdpClientAppointmentsDataAdapter.Fill
            If fillDataParameters IsNot Nothing Then
                Fill(dataSet, new Guid(fillDataParameters(0).Value.ToString()))
            Else
                Throw New ArgumentException
            End If
            Return 0
        End Function

        Public Overridable Function FillPage(ByVal dataSet As dpClientAppointmentsDataSet, startRow as Integer, maxRows as Integer) As Integer Implements IdpClientAppointmentsDataAdapter.FillPage
            If fillDataParameters IsNot Nothing Then
                FillPage(dataSet, new Guid(fillDataParameters(0).Value.ToString()), startRow, maxRows)
            Else
                Throw New ArgumentException
            End If
            Return 0
        End Function

        Public Sub executePrivate(ByVal startRow As Integer, ByVal maxRows As Integer)
            ' filterString sits directly before the client condition, so the Filter fragment is
            ' spliced into the SQL as text; if Filter was never set it is Nothing and adds
            ' nothing.
            m_WhereString = " WHERE " + filterString + "  T1.[ClientGUID] = ?"
            scmdbuf = "SELECT T1.[ClientGUID], T1.[AppointmentGUID], T1.[AppointmentStartTime], T1.[AppointmentCancelled], T1.[AppointmentGLGUID], T2.[FriendlyClientID], T2.[PreferredName] FROM ([Appointments] T1 INNER JOIN [Client] T2 ON T2.[ClientGUID] = T1.[ClientGUID])" & m_WhereString & " " & orderString & "  "
            cmAppointmentsSelect2 = connDefault.GetNewCommand(scmdbuf, False)
                If cmAppointmentsSelect2.IDbCommand.Parameters.Count = 0 Then
                    cmAppointmentsSelect2.IDbCommand.Parameters.Add(New SqlCeParameter("ClientGUID", System.Data.SqlDbType.UniqueIdentifier))
                End If

            cmAppointmentsSelect2.SetParameter(0, AV8ClientG)

            cmAppointmentsSelect2.ErrorMask = cmAppointmentsSelect2.ErrorMask Or Deklarit.Data.ErrorMask.IgnoreNoRecord

            ' FetchData positions on the first row and sets HasMoreRows; the copy loop reads
            ' columns before its first Read.
            AppointmentsSelect2 = cmAppointmentsSelect2.FetchData()
                ' Skips startRow rows. Zero or a negative value skips none, and a startRow past
                ' the end leaves HasMoreRows False so nothing is copied.
                while cmAppointmentsSelect2.HasMoreRows AndAlso startRow > 0
                    startRow -= 1
                    cmAppointmentsSelect2.HasMoreRows = AppointmentsSelect2.Read()
                end while

                dim n as Integer = 0
                ' n counts copied rows: maxRows 0 copies nothing, and -1 copies everything left,
                ' since n starts at 0 and only grows.
                while cmAppointmentsSelect2.HasMoreRows AndAlso n <> maxRows
                    ' Each getter reports SQL NULL through its ByRef flag, which the row
                    ' assignments below turn into DBNull.
                    m_ClientGUID = dsDefault.Db.GetGuidNE(AppointmentsSelect2, 0, m__ClientGUIDIsNull)
                    m_AppointmentGUID = dsDefault.Db.GetGuidNE(AppointmentsSelect2, 1, m__AppointmentGUIDIsNull)
                    m_AppointmentStartTime = dsDefault.Db.GetDateTime(AppointmentsSelect2, 2, m__AppointmentStartTimeIsNull)
                    m_AppointmentCancelled = dsDefault.Db.GetBoolean(AppointmentsSelect2, 3, m__AppointmentCancelledIsNull)
                    m_AppointmentGLGUID = dsDefault.Db.GetGuidNE(AppointmentsSelect2, 4, m__AppointmentGLGUIDIsNull)
                    m_FriendlyClientID = dsDefault.Db.GetString(AppointmentsSelect2, 5, m__FriendlyClientIDIsNull)
                    m_PreferredName = dsDefault.Db.GetString(AppointmentsSelect2, 6, m__PreferredNameIsNull)
                    m_FriendlyClientID = dsDefault.Db.GetString(AppointmentsSelect2, 5, m__FriendlyClientIDIsNull)
                    m_PreferredName = dsDefault.Db.GetString(AppointmentsSelect2, 6, m__PreferredNameIsNull)


                    rowAppointments = dpClientAppointmentsSet.Appointments.NewAppointmentsRow
                    rowAppointments("ClientGUID")=iif(m__ClientGUIDIsNull, System.Convert.DBNull, m_ClientGUID)            
                    rowAppointments("AppointmentGUID")=iif(m__AppointmentGUIDIsNull, System.Convert.DBNull, m_AppointmentGUID)            
                    rowAppointments("AppointmentStartTime")=iif(m__AppointmentStartTimeIsNull, System.Convert.DBNull, m_AppointmentStartTime)            
                    rowAppointments("AppointmentCancelled")=iif(m__AppointmentCancelledIsNull, System.Convert.DBNull, m_AppointmentCancelled)            
                    rowAppointments("AppointmentGLGUID")=iif(m__AppointmentGLGUIDIsNull, System.Convert.DBNull, m_AppointmentGLGUID)            
                    rowAppointments("FriendlyClientID")=iif(m__FriendlyClientIDIsNull, System.Convert.DBNull, m_FriendlyClientID)            
                    rowAppointments("PreferredName")=iif(m__PreferredNameIsNull, System.Convert.DBNull, m_PreferredName)            
                    AddRowAppointments
                    n=n+1
                    cmAppointmentsSelect2.HasMoreRows = AppointmentsSelect2.Read()
                End while

                ' Closes the reader and disposes the store before control returns to Fill or
                ' FillPage.
                AppointmentsSelect2.Close
                Cleanup
        End Sub

        Protected Sub Cleanup()
            dsDefault.Dispose
        End Sub

        ''' <summary>
        ''' AcceptChanges marks each added row Unchanged, so the set does not hold them as pending
        ''' inserts.
        ''' </summary>
        Private Sub AddRowAppointments ()
            dpClientAppointmentsSet.Appointments.AddAppointmentsRow(rowAppointments)
            rowAppointments.AcceptChanges
        End Sub


        ''' <summary>
        ''' Stores the raw condition and the fragment made by QueryHelper.AddFilterString. Both the
        ''' fill and the count place that fragment just before the client condition.
        ''' </summary>
        Public Property Filter As String Implements IdpClientAppointmentsDataAdapter.Filter
            get
                return filterCondition
            end get
            set(ByVal Value As String)
                filterCondition = (Value)
                filterString = Deklarit.Data.QueryHelper.AddFilterString(filterCondition)
            end set
        End Property

        Private Sub Init_order_Appointments()
            orderArray=new System.Collections.ArrayList
            ' Default sort: most recent AppointmentStartTime first.
            orderArray.Add (new OrderAttribute(Attribute.AppointmentStartTime , false))
        End Sub

        Public Shared Function GetAttributeName(attribute As Attribute) As String
            Return attributeNames(CInt(attribute))
        End Function

        ''' <summary>
        ''' Clears the SQL buffers, the bound client GUID and every row buffer and null flag, so
        ''' nothing from a previous fill carries over.
        ''' </summary>
        Private Sub Initialize()
            resourceManager = Deklarit.Utils.ResourceManager.Instance
            resourceManagerTables = new System.Resources.ResourceManager("Tables", System.Reflection.Assembly.GetExecutingAssembly())
            AV8ClientG=Guid.Empty
            scmdbuf=""
            m_WhereString=""
            m_RecordCount=0
            m__ClientGUIDIsNull=False
            m_ClientGUID = Guid.Empty
            m__AppointmentGUIDIsNull=False
            m_AppointmentGUID = Guid.Empty
            m__AppointmentStartTimeIsNull=False
            m_AppointmentStartTime = Date.MinValue
            m__AppointmentCancelledIsNull=False
            m_AppointmentCancelled = False
            m__AppointmentGLGUIDIsNull=False
            m_AppointmentGLGUID = Guid.Empty
            m__FriendlyClientIDIsNull=False
            m_FriendlyClientID = ""
            m__PreferredNameIsNull=False
            m_PreferredName = ""
            ' An explicitly set Transaction is kept. Otherwise it is read from the thread's named
            ' data slot and stays Nothing when that slot is empty.
            if Not Transaction Is Nothing Then
            Else
                Transaction = CType(System.Threading.Thread.GetData(System.Threading.Thread.GetNamedDataSlot(DeklaritTransaction.TransactionSlotName)), System.Data.IDbTransaction)
            End If
        End Sub

    End Class

End Namespace
#End If
