Imports System.Data.SqlTypes
Imports System.ComponentModel
Imports System.Data.Common
Imports System.Data.SqlServerCe
Imports Deklarit.Data
Imports Deklarit.Utils
Imports System.Resources
Imports System.Configuration
Imports System.Reflection
Imports System.Threading
Imports Microsoft.Win32

Namespace MPBF.SQLCE

Public Class dpAppointmentsByPractitionerDateDataAdapter
    Implements IDataAdapter, IdpAppointmentsByPractitionerDateDataAdapter

    Private dpAppointmentsByPractitionerDateSet As dpAppointmentsByPractitionerDateDataSet
    Private daCurrentTransaction As IDbTransaction

    Private filterCondition As String
    Private filterString As String
    Private filterStringCond as String
    Private orderString As String
    Private reverseOrderString As String
    Private orderArray As ArrayList
    Private fillDataParameters() As SqlCeParameter
    Private rowAppointments As dpAppointmentsByPractitionerDateDataSet.AppointmentsRow
    Private AV8Practit As Integer
    Private m_RecordCount As Integer
    Private m_PractitionerID As Integer
    Private scmdbuf As String
    Private m_WhereString As String
    Private m_AppointmentStartTime As DateTime
    Private AV9Appoint As DateTime
    Private m_AppointmentDate As DateTime
    Private m__AppointmentGUIDIsNull As Boolean
    Private m__ClientGUIDIsNull As Boolean
    Private m__AppointmentStartTimeIsNull As Boolean
    Private m__PractitionerIDIsNull As Boolean
    Private m__AppointmentDateIsNull As Boolean
    Private m__FriendlyClientIDIsNull As Boolean
    Private m__PreferredNameIsNull As Boolean
    Private m__LastNameIsNull As Boolean
    Private m__FirstNameIsNull As Boolean
    Private m_FriendlyClientID As String
    Private m_PreferredName As String
    Private m_LastName As String
    Private m_FirstName As String
    Private m_ClientFirstLastName As String
    Private m_AppointmentGUID As Guid
    Private m_ClientGUID As Guid
    Private dsDefault As DataStore = New DataStore(New Deklarit.Data.SqlCeHandler, Configuration.ConnectionString, DeklaritTransaction.TransactionSlotName)
    Private resManager As System.Resources.ResourceManager
    Private resourceManagerTables As System.Resources.ResourceManager
    Private connDefault As ReadWriteConnection

    Private cmAppointmentsSelect1 as ReadWriteCommand 
    Private AppointmentsSelect1 as IDataReader
    Private cmAppointmentsSelect2 as ReadWriteCommand 
    Private AppointmentsSelect2 as IDataReader
    
    Public Sub New()
            
            ' Initialize order and filter expression related variables.
            
        Init_order_Appointments
        orderString = GetOrderString(Order, True)
        reverseOrderString = GetOrderString(Order, False)
    End Sub

    ''' <summary>Get/Set the transaction.</summary>
    ''' <value>Transaction.</value>
    ''' <returns>Transaction.</returns>
    Public Property Transaction() As IDbTransaction
        Get
            Transaction = daCurrentTransaction
        End Get

        Set(ByVal value As IDbTransaction)
            daCurrentTransaction = value
        End Set
    End Property


#Region "Automatically generated code: do not modify."

    Public Property Order() As System.Collections.ArrayList
        Get
            Order = orderArray
        End Get
        Set
            orderArray = Value
        End Set
    End Property

    ''' <summary>Build order string.</summary>
    ''' <param name="ListOrder">List of order attributes.</param>
    ''' <param name="AscendingOrder">Ascending or Descending.</param>
    ''' <returns>Order string.</returns>
    Public Shared Function GetOrderString(ByVal ListOrder As System.Collections.ArrayList, ByVal AscendingOrder As Boolean) As String
        Dim orderAttr As OrderAttribute
        Dim orderString As String = ""
        Dim prependString As String = ""
        Dim bAscending As Boolean

        If ListOrder.Count > 0 Then prependString = " ORDER BY "
        For Each orderAttr In ListOrder
            bAscending = orderAttr.OrderAttributeAscending
            If (bAscending = AscendingOrder) Then
                orderString = orderString + prependString + " " + _
                            orderAttr.OrderAttributeString
            Else
                orderString = orderString + prependString + " " + _
                            orderAttr.OrderAttributeString + " DESC"
            End If
            prependString = ", "
        Next
        GetOrderString = orderString
    End Function

    ''' <summary>Missing Schema Action.</summary>
    ''' <value>Missing Schema Action.</value>
    ''' <returns>Missing Schema Action.</returns>
    Public Property MissingMappingAction() As System.Data.MissingMappingAction Implements IDataAdapter.MissingMappingAction
        Get
            MissingMappingAction = System.Data.MissingMappingAction.Passthrough
        End Get

        Set(ByVal Value As System.Data.MissingMappingAction)
            ' Empty setter to comply with interface.
        End Set
    End Property

    ''' <summary>Missing Schema Action.</summary>
    ''' <value>Missing Schema Action.</value>
    ''' <returns>Missing Schema Action.</returns>
    Public Property MissingSchemaAction() As System.Data.MissingSchemaAction Implements IDataAdapter.MissingSchemaAction
        Get
            MissingSchemaAction = System.Data.MissingSchemaAction.Ignore
        End Get

        Set(ByVal Value As System.Data.MissingSchemaAction)
            ' Empty setter to comply with interface.
        End Set
    End Property

    ''' <summary>Table Mappings.</summary>
    ''' <returns>Table Mappings.</returns>
    Public ReadOnly Property TableMappings() As System.Data.ITableMappingCollection Implements System.Data.IDataAdapter.TableMappings
        Get
            Dim mp As System.Data.Common.DataTableMappingCollection = New System.Data.Common.DataTableMappingCollection
            TableMappings = mp
        End Get
    End Property

    ''' <summary>Fill Schema: Create the table schemas that may be returned from SELECT commands invoked by ExecutePrivate
    '''           methods.</summary>
    ''' <param name="dataSet">DataSet to be filled.</param>
    ''' <param name="schemaType">Schema type.</param>
    ''' <returns>Array of DataTable objects.</returns>
    Public Overridable Function FillSchema(ByVal dataSet As DataSet, ByVal schemaType As SchemaType) As DataTable() Implements IDataAdapter.FillSchema
        Dim oReturns(dataSet.Tables.Count - 1) As DataTable

        dataSet.Tables.CopyTo(oReturns, 0)
        Return oReturns
    End Function

    ''' <summary>Update: This method currently does not update the DataTable.
    '''          It will always throw an exception.</summary>
    ''' <param name="dataSet">DataSet to be filled.</param>
    Public Overridable Function Update(ByVal dataSet As DataSet) As Integer Implements IDataAdapter.Update
        Throw New System.InvalidOperationException
    End Function

    ''' <summary>Get Fill parameters.</summary>
    ''' <returns>Array of Fill parameters.</returns>
    Public Overridable Function GetFillParameters() As IDataParameter() Implements IDataAdapter.GetFillParameters
        If fillDataParameters Is Nothing Then
            Dim parm_practitionerID As New SqlCeParameter("PractitionerID", SqlDbType.Int)
            Dim parm_appointmentDate As New SqlCeParameter("AppointmentDate", SqlDbType.DateTime)
            fillDataParameters = New SqlCeParameter() { _
                parm_practitionerID, _
                parm_appointmentDate}
        End If
        GetFillParameters = fillDataParameters
    End Function

    ''' <summary>Set Fill parameters.</summary>
    ''' <param name="practitionerID">Parameter type Int.</param>
    ''' <param name="appointmentDate">Parameter type DateTime.</param>
    Private Sub SetFillParameters(ByVal practitionerID As Int32, ByVal appointmentDate As DateTime)
        If fillDataParameters Is Nothing Then
            GetFillParameters()
        End If
        fillDataParameters(0).Value = practitionerID
        fillDataParameters(1).Value = appointmentDate
    End Sub

    ''' <summary>Fill: Invokes Select commands and fills the DataSet with the corresponding DataTables.</summary>
    ''' <param name="dataSet">DataSet to be filled.</param>
    ''' <param name="practitionerID">Input parameter of type Int.</param>
    ''' <param name="appointmentDate">Input parameter of type DateTime.</param>
    ''' <returns>How many rows were filled.</returns>
    Public Overridable Function Fill(ByVal dataSet As dpAppointmentsByPractitionerDateDataSet, ByVal practitionerID As Int32, ByVal appointmentDate As DateTime) As Integer Implements IdpAppointmentsByPractitionerDateDataAdapter.Fill
        
            Initialize()
            Try
                Me.connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
                dpAppointmentsByPractitionerDateSet = dataSet
                Me.SetFillParameters(practitionerID, appointmentDate)
    
                ' Assign the parameters of ExecutePrivate method from this.fillDataParameters
                AV8Practit = practitionerID
                AV9Appoint = Deklarit.Utils.DateTimeUtil.ResetTime(appointmentDate)
            
                ' Initialize order string.

                orderString = GetOrderString( Order, True )
                reverseOrderString = GetOrderString( Order, False )
    
                
                executePrivate(0, -1)
    
            Finally
                Me.Cleanup()
            End Try
            Fill = 0
        
    End Function

    ''' <summary>Fill a page of data.  The query will return MaxRows rows from the
    '''          result set, starting with result row number p_StartRow.</summary>
    ''' <param name="dataSet">DataSet to be filled.</param>
    ''' <param name="practitionerID">Input parameter of type Int.</param>
    ''' <param name="appointmentDate">Input parameter of type DateTime.</param>
    ''' <param name="startRow">Start row.</param>
    ''' <param name="maxRows">Max rows to return.</param>
    ''' <returns>How many rows were filled.</returns>
    Public Overridable Function FillPage(ByVal dataSet As dpAppointmentsByPractitionerDateDataSet, ByVal practitionerID As Int32, ByVal appointmentDate As DateTime, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IdpAppointmentsByPractitionerDateDataAdapter.FillPage
        
            Initialize()
       
            Try
                Me.connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
                dpAppointmentsByPractitionerDateSet = dataSet
                Me.SetFillParameters(practitionerID, appointmentDate)
    
                ' Assign the parameters of ExecutePrivate method from this.fillDataParameters
                AV8Practit = practitionerID
                AV9Appoint = Deklarit.Utils.DateTimeUtil.ResetTime(appointmentDate)
    
            
                ' Initialize order string.
                    
                orderString = GetOrderString( Order, True )
                reverseOrderString = GetOrderString( Order, False )
                
                executePrivate(startRow, maxRows)    
                
            Finally
                Me.Cleanup()    
            End Try
            FillPage = 0
        
    End Function

    ''' <summary>Get the record count.</summary>
    ''' <param name="practitionerID">Input parameter of type Int.</param>
    ''' <param name="appointmentDate">Input parameter of type DateTime.</param>
    ''' <returns>Record count.</returns>
    Public Overridable Function GetRecordCount(ByVal practitionerID As Int32, ByVal appointmentDate As DateTime) As Integer Implements IdpAppointmentsByPractitionerDateDataAdapter.GetRecordCount
        
        Try
            Me.SetFillParameters(practitionerID, appointmentDate)
            GetRecordCount = GetInternalRecordCount(practitionerID, appointmentDate)
        Finally
            Me.Cleanup()
        End Try
        
    End Function

    Private Function GetInternalRecordCount(ByVal practitionerID As Int32, ByVal appointmentDate As DateTime) As Integer
        
            Me.connDefault = dsDefault.GetReadWriteConnection(daCurrentTransaction)
            Dim whereString As String = " WHERE " + filterString + "  (T1.[PractitionerID] = ?) AND (T1.[AppointmentDate] = ?)"
            scmdbuf = "SELECT COUNT(*) FROM ([Appointments] T1 INNER JOIN [Client] T2 ON T2.[ClientGUID] = T1.[ClientGUID])" + whereString + "  "

            cmAppointmentsSelect1 = Me.connDefault.GetNewCommand(scmdbuf,False)
  
            If (cmAppointmentsSelect1.IDbCommand.Parameters.Count = 0) Then
                cmAppointmentsSelect1.IDbCommand.Parameters.Add( _
                new SqlCeParameter( _
                            "PractitionerID", _
                            SqlDbType.Int))
                cmAppointmentsSelect1.IDbCommand.Parameters.Add( _
                new SqlCeParameter( _
                            "AppointmentDate", _
                            SqlDbType.DateTime))
                End If
            
            cmAppointmentsSelect1.SetParameter( _
                0, _
                practitionerID)
            cmAppointmentsSelect1.SetParameterDateObject( _
                1, _
                appointmentDate)

            cmAppointmentsSelect1.ErrorMask = cmAppointmentsSelect1.ErrorMask Or Deklarit.Data.ErrorMask.AllowNoRowsFound
            AppointmentsSelect1 = cmAppointmentsSelect1.FetchData      
            If (AppointmentsSelect1.IsDBNull(0)) Then
                m_RecordCount=0 
            Else
                m_RecordCount=AppointmentsSelect1.GetInt32(0)
            End If
            AppointmentsSelect1.Close()
            GetInternalRecordCount = m_RecordCount
        
    End Function

    Public Overridable Function Fill(ByVal dataSet As System.Data.DataSet) As Integer Implements System.Data.IDataAdapter.Fill, IdpAppointmentsByPractitionerDateDataAdapter.Fill

        dpAppointmentsByPractitionerDateSet = TryCast(dataSet, dpAppointmentsByPractitionerDateDataSet)
            If Not dpAppointmentsByPractitionerDateSet Is Nothing Then
                Fill = Fill(dpAppointmentsByPractitionerDateSet)
            Else
                dpAppointmentsByPractitionerDateSet = New dpAppointmentsByPractitionerDateDataSet
                Fill(dpAppointmentsByPractitionerDateSet)
                dataSet.Merge(dpAppointmentsByPractitionerDateSet)
                Fill = 0
            End If
    End Function

    ''' <summary>Fill Page: This overloaded method is the generic interface to FillPage.
    '''          It calls the type safe FillPage method.</summary>
    ''' <param name="dataSet">DataSet to be filled.</param>
    ''' <param name="startRow">Start row.</param>
    ''' <param name="maxRows">Max rows to return.</param>
    ''' <returns>How many rows were filled.</returns>
    Public Overridable Function FillPage(ByVal dataSet As DataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IdpAppointmentsByPractitionerDateDataAdapter.FillPage

        dpAppointmentsByPractitionerDateSet = TryCast(dataSet, dpAppointmentsByPractitionerDateDataSet)
            If Not dpAppointmentsByPractitionerDateSet Is Nothing Then
                FillPage = FillPage(dpAppointmentsByPractitionerDateSet, startRow, maxRows)
            Else
                dpAppointmentsByPractitionerDateSet = New dpAppointmentsByPractitionerDateDataSet
                FillPage(dpAppointmentsByPractitionerDateSet, startRow, maxRows)
                dataSet.Merge(dpAppointmentsByPractitionerDateSet)
                FillPage = 0
            End If
    End Function

    ''' <summary>Fill: Retrieve rows from the database based on Fill parameters and fill the DataSet.
    '''          This overloaded method is the generic interface to Fill.
    '''          It calls the type safe Fill method.</summary>
    ''' <param name="dataSet">DataSet to be filled.</param>
    ''' <returns>How many rows were filled.</returns>
    Public Overridable Function Fill(ByVal dataSet As dpAppointmentsByPractitionerDateDataSet) As Integer Implements IdpAppointmentsByPractitionerDateDataAdapter.Fill

        If Not fillDataParameters Is Nothing Then
            Fill(dataSet, Int32.Parse(fillDataParameters(0).Value.ToString), DateTime.Parse(fillDataParameters(1).Value.ToString))
        Else
            Throw New ArgumentException
        End If
        Fill = 0
    End Function

    ''' <summary>Fill Page: Retrieve rows from the database based on Fill parameters and fill the DataSet.
    '''          This overloaded method is the generic interface to FillPage.
    '''          It calls the type safe FillPage method.</summary>
    ''' <param name="dataSet">DataSet to be filled.</param>
    ''' <param name="startRow">Start row.</param>
    ''' <param name="maxRows">Max rows to return.</param>
    ''' <returns>How many rows were filled.</returns>
    Public Overridable Function FillPage(ByVal dataSet As dpAppointmentsByPractitionerDateDataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer Implements IdpAppointmentsByPractitionerDateDataAdapter.FillPage
        If Not fillDataParameters Is Nothing Then
            FillPage(dataSet, Int32.Parse(fillDataParameters(0).Value.ToString), DateTime.Parse(fillDataParameters(1).Value.ToString), startRow, maxRows)
        Else
            Throw New ArgumentException
        End If
        FillPage = 0
    End Function

    ''' <summary>Invokes SQL to fill the DataTable.</summary>
    ''' <param name="startRow">Start row.</param>
    ''' <param name="maxRows">Max rows to return.</param>
    Public Sub executePrivate(ByVal startRow As Integer, ByVal maxRows As Integer)
        Dim I6 As Integer
            m_WhereString = " WHERE " + filterString + "  (T1.[PractitionerID] = ?) AND (T1.[AppointmentDate] = ?)"
            scmdbuf = "SELECT T1.[AppointmentGUID], T1.[ClientGUID], T1.[AppointmentStartTime], T1.[PractitionerID], T1.[AppointmentDate], T2.[FriendlyClientID], T2.[PreferredName], T2.[LastName], T2.[FirstName] FROM ([Appointments] T1 INNER JOIN [Client] T2 ON T2.[ClientGUID] = T1.[ClientGUID])" + m_WhereString + " " + orderString + "  "

            cmAppointmentsSelect2 = Me.connDefault.GetNewCommand(scmdbuf,False)
  
            If (cmAppointmentsSelect2.IDbCommand.Parameters.Count = 0) Then
                cmAppointmentsSelect2.IDbCommand.Parameters.Add( _
                new SqlCeParameter( _
                            "PractitionerID", _
                            SqlDbType.Int))
                cmAppointmentsSelect2.IDbCommand.Parameters.Add( _
                new SqlCeParameter( _
                            "AppointmentDate", _
                            SqlDbType.DateTime))
                End If
            
            cmAppointmentsSelect2.SetParameter( _
                0, _
                AV8Practit)
            cmAppointmentsSelect2.SetParameterDateObject( _
                1, _
                AV9Appoint)

            cmAppointmentsSelect2.ErrorMask = cmAppointmentsSelect2.ErrorMask Or Deklarit.Data.ErrorMask.AllowNoRowsFound
            AppointmentsSelect2 = cmAppointmentsSelect2.FetchData            

            While (cmAppointmentsSelect2.HasMoreRows AndAlso (startRow > 0))
                    startRow = (startRow - 1)
                    cmAppointmentsSelect2.HasMoreRows = AppointmentsSelect2.Read
            End While
            I6 = 0
            While (cmAppointmentsSelect2.HasMoreRows AndAlso (I6 <> maxRows))
                
                m_AppointmentGUID = dsDefault.Db.GetGuidNE(AppointmentsSelect2, 0, m__AppointmentGUIDIsNull)
                m_ClientGUID = dsDefault.Db.GetGuidNE(AppointmentsSelect2, 1, m__ClientGUIDIsNull)
                m_AppointmentStartTime = dsDefault.Db.GetDateTime(AppointmentsSelect2, 2, m__AppointmentStartTimeIsNull)
                m_PractitionerID = dsDefault.Db.GetInt32(AppointmentsSelect2, 3, m__PractitionerIDIsNull)
                m_AppointmentDate = dsDefault.Db.GetDateTime(AppointmentsSelect2, 4, m__AppointmentDateIsNull)
                m_FriendlyClientID = dsDefault.Db.GetString(AppointmentsSelect2, 5, m__FriendlyClientIDIsNull)
                m_PreferredName = dsDefault.Db.GetString(AppointmentsSelect2, 6, m__PreferredNameIsNull)
                m_LastName = dsDefault.Db.GetString(AppointmentsSelect2, 7, m__LastNameIsNull).TrimEnd(Chr(32))
                m_FirstName = dsDefault.Db.GetString(AppointmentsSelect2, 8, m__FirstNameIsNull).TrimEnd(Chr(32))
                m_FriendlyClientID = dsDefault.Db.GetString(AppointmentsSelect2, 5, m__FriendlyClientIDIsNull)
                m_PreferredName = dsDefault.Db.GetString(AppointmentsSelect2, 6, m__PreferredNameIsNull)
                m_LastName = dsDefault.Db.GetString(AppointmentsSelect2, 7, m__LastNameIsNull).TrimEnd(Chr(32))
                m_FirstName = dsDefault.Db.GetString(AppointmentsSelect2, 8, m__FirstNameIsNull).TrimEnd(Chr(32))
                If ((Not m__FirstNameIsNull) AndAlso (Not m__LastNameIsNull)) Then
                    m_ClientFirstLastName = (m_FirstName + (" " + m_LastName))
                Else
                    m_ClientFirstLastName = ""
                End If
                rowAppointments = dpAppointmentsByPractitionerDateSet.Appointments.NewAppointmentsRow
                rowAppointments("AppointmentGUID") = IIf(m__AppointmentGUIDIsNull, CType(System.Convert.DBNull, Object), m_AppointmentGUID)
                rowAppointments("ClientGUID") = IIf(m__ClientGUIDIsNull, CType(System.Convert.DBNull, Object), m_ClientGUID)
                rowAppointments.ClientFirstLastName = m_ClientFirstLastName
                rowAppointments("AppointmentStartTime") = IIf(m__AppointmentStartTimeIsNull, CType(System.Convert.DBNull, Object), m_AppointmentStartTime)
                rowAppointments("PractitionerID") = IIf(m__PractitionerIDIsNull, CType(System.Convert.DBNull, Object), m_PractitionerID)
                rowAppointments("AppointmentDate") = IIf(m__AppointmentDateIsNull, CType(System.Convert.DBNull, Object), m_AppointmentDate)
                rowAppointments("FriendlyClientID") = IIf(m__FriendlyClientIDIsNull, CType(System.Convert.DBNull, Object), m_FriendlyClientID)
                rowAppointments("PreferredName") = IIf(m__PreferredNameIsNull, CType(System.Convert.DBNull, Object), m_PreferredName)
                AddRowAppointments()
                I6 = (I6 + 1)
                    cmAppointmentsSelect2.HasMoreRows = AppointmentsSelect2.Read
            End While
            AppointmentsSelect2.Close()
        Cleanup()
    End Sub

#End Region

    ''' <summary>Close command objects.</summary>
    Protected Sub Cleanup()
        dsDefault.Dispose()
    End Sub

#Region "Type Specific Code: Title(AppendModifyCode) Name(dpAppointmentsByPractitionerDate) SubName(.Appointments) Type(DataAdapter)"

        Private Sub AddRowAppointments()
            dpAppointmentsByPractitionerDateSet.Appointments.AddAppointmentsRow(rowAppointments)
            rowAppointments.AcceptChanges()
        End Sub
    
#End Region

#Region "Automatically generated code: do not modify."

    ''' <summary>Get/Set Filter.</summary>
    ''' <value>Filter.</value>
    ''' <returns>Filter.</returns>
    Public Property Filter() As String Implements IdpAppointmentsByPractitionerDateDataAdapter.Filter
        Get
            Filter = filterCondition
        End Get
        Set
            filterCondition = Value
            filterString = QueryHelper.AddFilterString(filterCondition)
        End Set
    End Property

    Private Sub Init_order_Appointments()
        Order = New ArrayList
        Order.Add (New OrderAttribute(dpAppointmentsByPractitionerDateDataAdapter.Attribute.PractitionerID, True))
    End Sub

    Private Shared attributeNames() As String = {"T1.[AppointmentGUID]", "T1.[ClientGUID]", "T1.[AppointmentStartTime]", "T1.[PractitionerID]", "T1.[AppointmentDate]", "T2.[FriendlyClientID]", "T2.[PreferredName]"}

    ''' <summary>Attribute enumeration.</summary>
    Public Enum Attribute
        AppointmentGUID
        ClientGUID
        AppointmentStartTime
        PractitionerID
        AppointmentDate
        FriendlyClientID
        PreferredName
    End Enum

    ''' <summary>Return the SQL attribute name.</summary>
    ''' <param name="attribute">Attribute.</param>
    ''' <returns>SQL Attribute Name.</returns>
    Public Shared Function GetAttributeName(ByVal attribute As Attribute) As String
        GetAttributeName = attributeNames(attribute)
    End Function

    ''' <summary>Order By.</summary>
    Public Class OrderAttribute
        Public OrderAttributeName As Attribute
        Public OrderAttributeAscending As Boolean
        Public OrderAttributeString As String

        ''' <summary>Fill order attribute structure.</summary>
        ''' <param name="orderAttributeName">Attribute name.</param>
        ''' <param name="orderAttributeAscending">Ascending or descending.</param>
        Public Sub New(ByVal orderAttributeName As Attribute, ByVal orderAttributeAscending As Boolean)
            Me.OrderAttributeName = orderAttributeName
            Me.OrderAttributeAscending = orderAttributeAscending
            Me.OrderAttributeString = attributeNames(Me.OrderAttributeName)
        End Sub

        ''' <summary>Fill order attribute structure.</summary>
        ''' <param name="orderAttributeName">Attribute name.</param>
        Public Sub New(ByVal orderAttributeName As Attribute)
            Me.OrderAttributeName = orderAttributeName
            Me.OrderAttributeAscending = True
            Me.OrderAttributeString = attributeNames(Me.OrderAttributeName)
        End Sub
    End Class

    ''' <summary>Initialize resource manager variables and table schema.</summary>
    Private Sub Initialize()
        resManager = Deklarit.Utils.ResourceManager.Instance
        resourceManagerTables = New System.Resources.ResourceManager("Tables", Assembly.GetExecutingAssembly)
        AV8Practit=0
        AV9Appoint=Nothing
        scmdbuf = ""
        m_WhereString = ""
        m_RecordCount=0
        m__AppointmentGUIDIsNull = False
        m_AppointmentGUID = Guid.Empty
        m__ClientGUIDIsNull = False
        m_ClientGUID = Guid.Empty
        m__AppointmentStartTimeIsNull = False
        m_AppointmentStartTime = Nothing
        m__PractitionerIDIsNull = False
        m_PractitionerID=0
        m__AppointmentDateIsNull = False
        m_AppointmentDate = Nothing
        m__FriendlyClientIDIsNull = False
        m_FriendlyClientID = ""
        m__PreferredNameIsNull = False
        m_PreferredName = ""
        m__LastNameIsNull = False
        m_LastName = ""
        m__FirstNameIsNull = False
        m_FirstName = ""
        m_ClientFirstLastName = ""
        If Transaction Is Nothing Then
            Transaction = CType(Thread.GetData(Thread.GetNamedDataSlot(DeklaritTransaction.TransactionSlotName)), IDbTransaction)
        End If
    End Sub
#End Region

End Class 

End Namespace
