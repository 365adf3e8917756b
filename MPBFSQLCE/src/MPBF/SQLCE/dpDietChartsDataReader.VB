Imports Deklarit.Data
Imports Deklarit
Imports System
Imports System.Data
Imports System.Data.SqlServerCe

Namespace MPBF.SQLCE

Public Class dpDietChartsDataReader
    Implements IDisposable

    ' Declarations
    Private filterCondition As String
    Private filterString As String
    Private filterStringCond As String
    Private orderString As String
    Private reverseOrderString As String
    Private orderArray As ArrayList
    Private scmdbuf As String
    Private m_WhereString As String


    ' Variables used to materialize objects

    Private m_Disposed As Boolean

    ' Declare the data store, connection and transaction for this aspect
    ' The transaction object is a reference to the transaction object
    ' in DBStore.
    ' The connection object is an isolated database connection for this object.


    Dim dsDefault As Deklarit.Data.DataStore
    Dim connDefault As Deklarit.Data.ReadWriteConnection

    ' SQL Persistent commands for Consultation
    Dim cmConsultationSelect3 As Deklarit.Data.ReadWriteCommand
    Dim ConsultationSelect3 As System.Data.IDataReader

    Private Shared attributeNames() As String = New String() { _
            "T2.[ClientGUID]", _
            "T1.[AppointmentGUID]", _
            "T2.[AppointmentDate]", _
            "T1.[ConsultationGUID]", _
            "T1.[CNumeric1]", _
            "T1.[CNumeric2]", _
            "T1.[CNumeric3]", _
            "T1.[CNumeric4]", _
            "T1.[CNumeric5]", _
            "T1.[CNumeric6]", _
            "T1.[CNumeric7]", _
            "T1.[CNumeric8]", _
            "T1.[CNumeric9]"}

    ' Constructor and destructor
    Public Sub New()
        MyBase.New()

        Init_order_Consultation()

        orderString = GetOrderString(Order, True)
        reverseOrderString = GetOrderString(Order, False)

    End Sub

    ' Reader Initialization
    Private Sub init_reader()
        If dsDefault IsNot Nothing Then Dispose()

        Initialize()


        orderString = GetOrderString(Order, True)
        reverseOrderString = GetOrderString(Order, False)

        dsDefault = New Deklarit.Data.DataStore(New SqlCeHandler, _
            Configuration.ConnectionString, DeklaritTransaction.TransactionSlotName)

        ' the DBStore and dependant objects have not been disposed at this point
        m_Disposed = False


    End Sub

    'Open method without where condition
    Public Function Open(ByVal clientGUID As Guid) As System.Data.IDataReader
        ' Initialization of the reader
        init_reader()

        connDefault = dsDefault.GetReadWriteConnection()

        m_WhereString = " WHERE " + filterString + "  T2.[ClientGUID] = ?"

        ' Initialize the persistent command
        scmdbuf = "SELECT T2.[ClientGUID], T1.[AppointmentGUID], T2.[AppointmentDate], " & _
            "T1.[ConsultationGUID], T1.[CNumeric1], T1.[CNumeric2], T1.[CNumeric3], " & _
            "T1.[CNumeric4], T1.[CNumeric5], T1.[CNumeric6], T1.[CNumeric7], " & _
            "T1.[CNumeric8], T1.[CNumeric9] FROM ([Consultation] T1 INNER JOIN " & _
            "[Appointments] T2 ON T2.[AppointmentGUID] = T1.[AppointmentGUID])" & _
            m_WhereString & " " & orderString & "  "

        cmConsultationSelect3 = _
            connDefault.GetNewCommand(scmdbuf, False)
        If cmConsultationSelect3.IDbCommand.Parameters.Count = 0 Then
            cmConsultationSelect3.IDbCommand.Parameters.Add( _
                New SqlCeParameter("ClientGUID", SqlDbType.UniqueIdentifier))

        End If

        cmConsultationSelect3.SetParameter(0, clientGUID)
        cmConsultationSelect3.ErrorMask = _
            cmConsultationSelect3.ErrorMask Or Deklarit.Data.ErrorMask.NoRowFound


        ConsultationSelect3 = cmConsultationSelect3.ExecuteReader(CommandBehavior.CloseConnection)

        Return ConsultationSelect3

    End Function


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

    Public Property Order() As ArrayList

        Get
            Return orderArray
        End Get

        Set(ByVal Value As ArrayList)
            orderArray = Value
        End Set

    End Property

    Public Class OrderAttribute
        Public OrderAttributeName As Attribute
        Public OrderAttributeAscending As Boolean
        Public OrderAttributeString As String

        Public Sub New( _
                  ByVal orderAttributeName As Attribute, _
                ByVal orderAttributeAscending As Boolean)
            Me.OrderAttributeName = orderAttributeName
            Me.OrderAttributeAscending = orderAttributeAscending
            OrderAttributeString = dpDietChartsDataReader.attributeNames(Me.OrderAttributeName)
        End Sub

        Public Sub New( _
                                ByVal orderAttributeName As Attribute)
            Me.OrderAttributeName = orderAttributeName
            Me.OrderAttributeAscending = True
            OrderAttributeString = dpDietChartsDataReader.attributeNames(Me.OrderAttributeName)
        End Sub


    End Class

    Public Shared Function GetOrderString( _
            ByVal ListOrder As ArrayList, _
            ByVal AscendingOrder As Boolean) As String

        Dim myOrderAttribute As OrderAttribute
        Dim theOrderString As String = ""
        Dim sep As String = ""

        If ListOrder.Count > 0 Then
            sep = " ORDER BY "
        End If

        Dim myEnum As System.Collections.IEnumerator = ListOrder.GetEnumerator()


        While myEnum.MoveNext()
            myOrderAttribute = CType(myEnum.Current(), OrderAttribute)

            If myOrderAttribute.OrderAttributeAscending = AscendingOrder Then
                theOrderString = theOrderString & sep & " " & myOrderAttribute.OrderAttributeString
            Else
                theOrderString = theOrderString & sep & " " & myOrderAttribute.OrderAttributeString & " DESC"
            End If

            sep = ", "
        End While


        GetOrderString = theOrderString

    End Function

    Public Property Filter() As String

        Get
            Return filterCondition
        End Get

        Set(ByVal Value As String)
            filterCondition = Value
            filterString = Deklarit.Data.QueryHelper.AddFilterString(filterCondition)
        End Set

    End Property

    Private Sub Init_order_Consultation()
        Order = New ArrayList

    End Sub

    Public Enum Attribute
        ClientGUID
        AppointmentGUID
        AppointmentDate
        ConsultationGUID
        CNumeric1
        CNumeric2
        CNumeric3
        CNumeric4
        CNumeric5
        CNumeric6
        CNumeric7
        CNumeric8
        CNumeric9
    End Enum


    Public Shared Function GetAttributeName(ByVal attribute As Attribute) As String

        Return attributeNames(attribute)
    End Function


    ' Protected methods

    Protected Sub Cleanup()

        If dsDefault IsNot Nothing Then dsDefault.Dispose()
    End Sub

    Private Sub Initialize()
        ' the DBStore and dependant objects have not been disposed at this point
        m_Disposed = False

        ' Initialize remaining variables
        scmdbuf = ""
        m_WhereString = ""
    End Sub

End Class
End Namespace
