' Opens a forward-only reader over appointments for one practitioner on one date, joined to their
' client rows, in a sort order the caller can set. The constructor sets a default order of
' PractitionerID ascending, and callers may replace Order or set Filter before calling Open. Each
' Open first disposes any previous reader, connection and DataStore, then builds the SELECT from
' the current filter and order strings. Disposing closes the reader, then the connection, then the
' DataStore, and Close does the same.
Imports System.Data.SqlTypes
Imports System.Configuration
Imports Deklarit.Data


Namespace MPBF.SQL


''' --- De Klarit Metadata 
''' --- <MetaData>
''' --- <DBObject Type="STOREDPROCEDURE" Name="Appointments_Select3">
'''   <Descriptor>Appointments_Select3</Descriptor>
'''   <PKName></PKName>
'''   <Properties>
'''     <Property Name="SingleRow" Value="False">
'''     </Property>
'''     <Property Name="DataReader" Value="True">
'''     </Property>
'''   </Properties>
'''   <Method MethodString="" Name="Select">
'''     <Descriptor>Select</Descriptor>
'''     <DBColumns>
'''       <DBColumn Name="AppointmentGUID" Type="STRING" Kind="ATTRIBUTE" />
'''       <DBColumn Name="ClientGUID" Type="STRING" Kind="ATTRIBUTE" />
'''       <DBColumn Name="AppointmentStartTime" Type="DATE" Kind="ATTRIBUTE" />
'''       <DBColumn Name="PractitionerID" Type="INT" Kind="ATTRIBUTE" />
'''       <DBColumn Name="AppointmentDate" Type="DATE" Kind="ATTRIBUTE" />
'''       <DBColumn Name="FriendlyClientID" Type="STRING" Kind="ATTRIBUTE" />
'''       <DBColumn Name="PreferredName" Type="STRING" Kind="ATTRIBUTE" />
'''     </DBColumns>
'''   </Method>
''' </DBObject>
''' --- </MetaData>
Public Class dpAppointmentsByPractitionerDateDataReader
    Implements IDisposable
    ''' <summary>
    ''' Pairs a sortable column with a direction and caches its qualified SQL name, which
    ''' GetOrderString reads.
    ''' </summary>
    Public Class OrderAttribute
        Public OrderAttributeName As Attribute
        Public OrderAttributeAscending As Boolean
        Public OrderAttributeString As String
    
        Public Sub New(ByVal attributeName As Attribute, ByVal ascending As Boolean)
            OrderAttributeName = attributeName
            OrderAttributeAscending = ascending
            ' Looks the name up by enum value, so attributeNames must stay in the same order as
            ' the Attribute enum.
            OrderAttributeString = attributeNames(OrderAttributeName)
        End Sub
    
        Public Sub New(ByVal attributeName As Attribute)
            OrderAttributeName = attributeName
            OrderAttributeAscending = True
            OrderAttributeString = attributeNames(OrderAttributeName)
        End Sub
    End Class
    
    ''' <summary>
    ''' Indexed by Attribute. The TM1 entries are Appointments columns and the T2 entries are Client
    ''' columns, matching the aliases in the query built by Open.
    ''' </summary>
    Private Shared attributeNames As String() = {"TM1.[AppointmentGUID]", "TM1.[ClientGUID]", "TM1.[AppointmentStartTime]", "TM1.[PractitionerID]", "TM1.[AppointmentDate]", "T2.[FriendlyClientID]", "T2.[PreferredName]"}
    Public Enum Attribute
        AppointmentGUID
        ClientGUID
        AppointmentStartTime
        PractitionerID
        AppointmentDate
        FriendlyClientID
        PreferredName
    End Enum
    
    Public Sub New()
        Init_order_Appointments()
        ' Computed here as well as in init_reader, which recomputes both strings so a replaced
        ' Order takes effect on the next Open.
        orderString = GetOrderString(Order, True)
        reverseOrderString = GetOrderString(Order, False)
    End Sub
    
    'Initialization code when opening Reader
    Private Sub init_reader()
        ' Reusing the instance disposes the previous reader, connection and DataStore before new
        ' ones are made.
        If dsDefault IsNot Nothing Then Dispose()
        Initialize()
        orderString = GetOrderString(Order, True)
        reverseOrderString = GetOrderString(Order, False)
        dsDefault = New DataStore(New SqlServer2005Handler, "System.Data.SqlClient", Configuration.ConnectionString, DeklaritTransaction.TransactionSlotName)
        ' Cleared after Dispose has run, so the next Dispose call on this instance does its work
        ' again.
        m_Disposed = False
    End Sub
    
    Public Function Open(ByVal practitionerID As Integer, ByVal appointmentDate As Date) As IDataReader
        init_reader()
        connDefault = dsDefault.GetReadWriteConnection()
        ' If Filter was never set, filterString is Nothing, which VB concatenation treats as an
        ' empty string, leaving just the two parameter conditions.
        m_WhereString = " WHERE " + filterString + "  (TM1.[PractitionerID] = @PractitionerID) AND (TM1.[AppointmentDate] = @AppointmentDate)"
        scmdbuf = "SELECT TM1.[AppointmentGUID], TM1.[ClientGUID], TM1.[AppointmentStartTime], TM1.[PractitionerID], TM1.[AppointmentDate], T2.[FriendlyClientID], T2.[PreferredName], T2.[LastName], T2.[FirstName]" & " FROM ([Appointments] TM1 INNER JOIN [Client] T2 ON T2.[ClientGUID] = TM1.[ClientGUID])" & m_WhereString & " " & orderString & "  "
        cmAppointmentsSelect3 = connDefault.GetCommand(scmdbuf, False)
        ' Parameters are added only when the command has none, so one that already carries them
        ' does not get duplicates. Indices 0 and 1 below rely on this add order.
        If cmAppointmentsSelect3.IDbCommand.Parameters.Count = 0 Then
            cmAppointmentsSelect3.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@PractitionerID", DbType.Int32))
            cmAppointmentsSelect3.IDbCommand.Parameters.Add(dsDefault.GetDbParameter("@AppointmentDate", DbType.Date))
        End If
        cmAppointmentsSelect3.SetParameter(0, practitionerID)
        cmAppointmentsSelect3.SetParameterDateObject(1, appointmentDate)
        ' Adds the Lock flag to the command's existing error mask with a bitwise Or, so flags
        ' already set are kept.
        cmAppointmentsSelect3.ErrorMask = cmAppointmentsSelect3.ErrorMask Or ErrorMask.Lock
        ' With CloseConnection, closing the returned reader also closes its connection.
        AppointmentsSelect3 = cmAppointmentsSelect3.ExecuteReader(CommandBehavior.CloseConnection)
        Return AppointmentsSelect3
    End Function
    
    Dim filterCondition As String
    Dim filterString As String
    Dim filterStringCond As String
    'Begin Order Method
    Public Shared Function GetOrderString(ByVal ListOrder As System.Collections.ArrayList, ByVal AscendingOrder As Boolean) As String
        Dim SortAtt As OrderAttribute
        Dim strOrderbyCwd As String = ""
        Dim strOrderby As String = ""
        If ListOrder.Count > 0 Then
            strOrderby = " ORDER BY "
        End If
        For Each SortAtt In ListOrder
            If SortAtt.OrderAttributeAscending = AscendingOrder Then
                strOrderbyCwd &= strOrderby & " " & SortAtt.OrderAttributeString
            Else
                strOrderbyCwd &= strOrderby & " " & SortAtt.OrderAttributeString & " DESC"
            End If
            ' The first column is preceded by " ORDER BY " and each later one by ", ".
            strOrderby = ", "
        Next
        Return strOrderbyCwd
    End Function
    
    Public Property Order() As System.Collections.ArrayList
        Get
            Return orderArray
        End Get
        Set(ByVal Value As System.Collections.ArrayList)
            orderArray = Value
        End Set
    End Property
    'End Order Method
    
    Public Sub Dispose() Implements IDisposable.Dispose
        ' The flag makes repeated Dispose or Close calls do nothing. The nested Finally blocks
        ' still close the connection and run Cleanup if an earlier close throws.
        If Not m_Disposed Then
            m_Disposed = True
            Try
                If AppointmentsSelect3 IsNot Nothing Then AppointmentsSelect3.Close()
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
        Me.Dispose()
    End Sub
    
    Public Property Filter() As String
        Get
            Return filterCondition
        End Get
        Set(ByVal Value As String)
            filterCondition = Value
            ' Keeps the raw condition and the string QueryHelper derives from it, and the WHERE
            ' clause in Open uses the derived string.
            filterString = QueryHelper.AddFilterString(filterCondition)
        End Set
    End Property
    
    Dim scmdbuf As String
    Dim m_WhereString As String
    Dim orderString As String
    Dim reverseOrderString As String
    Dim orderArray As System.Collections.ArrayList
    ''' <summary>
    ''' The default sort is PractitionerID ascending.
    ''' </summary>
    Private Sub Init_order_Appointments()
        Order = New System.Collections.ArrayList
        Order.Add(New OrderAttribute(Attribute.PractitionerID, True))
    End Sub
    
    Public Shared Function GetAttributeName(ByVal attributeValue As Attribute) As String
        Return attributeNames(attributeValue)
    End Function
    
    ' Define Dataset procedure
    Dim dsDefault As DataStore
    Dim connDefault As ReadWriteConnection
    Dim cmAppointmentsSelect3 As ReadWriteCommand
    Dim AppointmentsSelect3 As IDataReader
    Protected Sub Cleanup()
        If dsDefault IsNot Nothing Then dsDefault.Dispose()
    End Sub
    
    ''' <summary>
    ''' Resets the SQL buffers so each Open builds them again from scratch.
    ''' </summary>
    Private Sub Initialize()
        m_Disposed = False
        scmdbuf = ""
        m_WhereString = ""
    End Sub
    
    Dim m_Disposed As Boolean
End Class
End Namespace
