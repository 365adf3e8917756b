Imports DevExpress.Xpo
Imports DevExpress.Data.Filtering

Namespace Data
''' <summary>
''' Encapsulates auto reminder history data.
''' </summary>
Public Class AutoReminderHistory
    Inherits XPLiteObject


    Public Sub New(ByVal session As Session)
        MyBase.New(session)
    End Sub
    Public Sub New()
        MyBase.New(Session.DefaultSession)
    End Sub
    ''' <summary>
    ''' This runs only when a new object is created, not when one is loaded. It picks the next key:
    ''' one more than the highest ARHID already stored or already given out in this process, or 1
    ''' when there is none. For example, if the highest saved ARHID is 41, the new record gets 42.
    ''' </summary>
    Public Overrides Sub AfterConstruction()
        MyBase.AfterConstruction()
        ' A separate session on the default data layer reads stored rows without touching the
        ' session this object belongs to.
        Dim s As New Session(XpoDefault.DataLayer)
        Dim sp As New SortProperty("ARHID", DevExpress.Xpo.DB.SortingDirection.Descending)
        Dim _collReminders = New XPCollection(Of AutoReminderHistory)(s, Nothing, sp)

        ' This must be set before Count is read. The collection loads on first access, and this
        ' limit restricts that load to the single highest row instead of the whole table.
        _collReminders.TopReturnedObjects = 1
        If _collReminders.Count > 0 Then
            ' The field is written directly, bypassing SetPropertyValue, so no change notification
            ' is raised while the object is still being built.
            Me.fARHID = _collReminders(0).ARHID + 1
        Else

            Me.fARHID = 1


        End If
        ' The temporary session is needed only for the lookup and is released here. The number
        ' already copied into fARHID stays.
        s.Dispose()

        SyncLock _arhidLock
            If Me.fARHID <= _lastARHID Then
                Me.fARHID = _lastARHID + 1
            End If
            _lastARHID = Me.fARHID
        End SyncLock

    End Sub

    Private Shared ReadOnly _arhidLock As New Object()
    Private Shared _lastARHID As Integer

    Private fARHID As Integer
    ''' <summary>
    ''' Key() leaves AutoGenerate off, so XPO does not assign this number. It comes from
    ''' AfterConstruction unless the caller sets it.
    ''' </summary>
    <Key()> Public Property ARHID() As Integer
        Get
            Return fARHID
        End Get
        Set(ByVal value As Integer)
            SetPropertyValue(Of Integer)("ARHID", fARHID, value)
        End Set
    End Property

    Private fClientGUID As Guid
    ''' <summary>
    ''' Gets or sets the Client GUID.
    ''' </summary>
    ''' <value>
    ''' The Client GUID.
    ''' </value>
    Public Property ClientGUID() As Guid
        Get
            Return fClientGUID
        End Get
        Set(ByVal value As Guid)
            SetPropertyValue(Of Guid)("ClientGUID", fClientGUID, value)
        End Set
    End Property

    Private fAppointmentGUID As Guid
    ''' <summary>
    ''' Gets or sets the Appointment GUID.
    ''' </summary>
    ''' <value>
    ''' The Appointment GUID.
    ''' </value>
    Public Property AppointmentGUID() As Guid
        Get
            Return fAppointmentGUID
        End Get
        Set(ByVal value As Guid)
            SetPropertyValue(Of Guid)("AppointmentGUID", fAppointmentGUID, value)
        End Set
    End Property

    Private fAppointmentStartTime As Date
    ''' <summary>
    ''' Gets or sets the appointment start time.
    ''' </summary>
    ''' <value>
    ''' The appointment start time.
    ''' </value>
    Public Property AppointmentStartTime() As Date
        Get
            Return fAppointmentStartTime
        End Get
        Set(ByVal value As Date)
            SetPropertyValue(Of Date)("AppointmentStartTime", fAppointmentStartTime, value)
        End Set
    End Property

    Private fSMSSessionID As String
    ''' <summary>
    ''' Gets or sets the SMS Session ID.
    ''' </summary>
    ''' <value>
    ''' The SMS Session ID.
    ''' </value>
    <Size(50)> Public Property SMSSessionID() As String
        Get
            Return fSMSSessionID
        End Get
        Set(ByVal value As String)
            SetPropertyValue(Of String)("SMSSessionID", fSMSSessionID, value)
        End Set
    End Property

    Private fSentTo As String
    ''' <summary>
    ''' Gets or sets who the message was sent to.
    ''' </summary>
    ''' <value>
    ''' Who the message was sent to.
    ''' </value>
    <Size(50)> Public Property SentTo() As String
        Get
            Return fSentTo
        End Get
        Set(ByVal value As String)
            SetPropertyValue(Of String)("SentTo", fSentTo, value)
        End Set
    End Property

    ''' <summary>
    ''' This is stored in a one-character column, so longer values do not fit.
    ''' </summary>
    Private fNotificationType As String
    ''' <summary>
    ''' Gets or sets the Notification Type.
    ''' </summary>
    ''' <value>
    ''' The Notification Type.
    ''' </value>
    <Size(1)> Public Property NotificationType() As String
        Get
            Return fNotificationType
        End Get
        Set(ByVal value As String)
            SetPropertyValue(Of String)("NotificationType", fNotificationType, value)
        End Set
    End Property

    Private fSendDateTime As Date
    ''' <summary>
    ''' Gets or sets the Send Date and Time.
    ''' </summary>
    ''' <value>
    ''' The Send Date and Time.
    ''' </value>
    Public Property SendDateTime() As Date
        Get
            Return fSendDateTime
        End Get
        Set(ByVal value As Date)
            SetPropertyValue(Of Date)("SendDateTime", fSendDateTime, value)
        End Set
    End Property

    Private fSMSResultCode As Integer
    ''' <summary>
    ''' Gets or sets the Result Code.
    ''' </summary>
    ''' <value>
    ''' The Result Code.
    ''' </value>
    Public Property SMSResultCode() As Integer
        Get
            Return fSMSResultCode
        End Get
        Set(ByVal value As Integer)
            SetPropertyValue(Of Integer)("SMSResultCode", fSMSResultCode, value)
        End Set
    End Property

    Private fInternalSessionID As Guid
    ''' <summary>
    ''' Gets or sets the Internal Session ID.
    ''' </summary>
    ''' <value>
    ''' The Internal Session ID.
    ''' </value>
    Public Property InternalSessionID() As Guid
        Get
            Return fInternalSessionID
        End Get
        Set(ByVal value As Guid)
            SetPropertyValue(Of Guid)("InternalSessionID", fInternalSessionID, value)
        End Set
    End Property

#Region "Static Fields"

    ' =========================================================================================
    '   + Static Fields
    ' =========================================================================================

    ''' <summary>
    ''' Field name is accessed like: MyClass.Fields.FieldName.PropertyName.ToString()
    ''' OR
    ''' Dim cric As CriteriaOperator = MyClass.Fields.PropertyName
    ''' </summary> 

    Private Shared _Fields As FieldsClass

    Public Shared ReadOnly Property Fields As FieldsClass
        Get
            If ReferenceEquals(_Fields, Nothing) Then
                _Fields = New FieldsClass()
            End If

            Return _Fields
        End Get
    End Property

    Public Class FieldsClass
        Inherits PersistentBase.FieldsClass

        Public Sub New()
            MyBase.New
        End Sub

        Public Sub New(propertyName As String)
            MyBase.New(propertyName)
        End Sub

        Public ReadOnly Property ARHID As OperandProperty
            Get
                Return New OperandProperty(GetNestedName("ARHID"))
            End Get
        End Property

        Public ReadOnly Property ClientGUID As OperandProperty
            Get
                Return New OperandProperty(GetNestedName("ClientGUID"))
            End Get
        End Property

        Public ReadOnly Property AppointmentGUID As OperandProperty
            Get
                Return New OperandProperty(GetNestedName("AppointmentGUID"))
            End Get
        End Property

        Public ReadOnly Property AppointmentStartTime As OperandProperty
            Get
                Return New OperandProperty(GetNestedName("AppointmentStartTime"))
            End Get
        End Property

        Public ReadOnly Property SMSSessionID As OperandProperty
            Get
                Return New OperandProperty(GetNestedName("SMSSessionID"))
            End Get
        End Property

        Public ReadOnly Property SentTo As OperandProperty
            Get
                Return New OperandProperty(GetNestedName("SentTo"))
            End Get
        End Property

        Public ReadOnly Property NotificationType As OperandProperty
            Get
                Return New OperandProperty(GetNestedName("NotificationType"))
            End Get
        End Property

        Public ReadOnly Property SendDateTime As OperandProperty
            Get
                Return New OperandProperty(GetNestedName("SendDateTime"))
            End Get
        End Property

        Public ReadOnly Property SMSResultCode As OperandProperty
            Get
                Return New OperandProperty(GetNestedName("SMSResultCode"))
            End Get
        End Property

        Public ReadOnly Property InternalSessionID As OperandProperty
            Get
                Return New OperandProperty(GetNestedName("InternalSessionID"))
            End Get
        End Property

    End Class

#End Region ' "Static Fields"

End Class
End Namespace
