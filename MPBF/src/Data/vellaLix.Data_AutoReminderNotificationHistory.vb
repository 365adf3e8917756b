Imports DevExpress.Xpo
Imports DevExpress.Data.Filtering

Namespace Data
''' <summary>
''' Encapsulates auto reminder notification history data.
''' </summary>
Public Class AutoReminderNotificationHistory
    Inherits XPLiteObject


    Public Sub New(ByVal session As Session)
        MyBase.New(session)
    End Sub
    Public Sub New()
        MyBase.New(Session.DefaultSession)
    End Sub
    Private Shared ReadOnly _arnhidLock As New Object()
    Private Shared _lastIssuedARNHID As Integer

    ''' <summary>
    ''' Numbering works as in AutoReminderHistory: the new ARNHID is one more than the highest
    ''' stored ARNHID, or 1 if none exist. With 7 as the highest, the next is 8. A number already
    ''' handed out in this process but not yet stored is never handed out again. This runs only for
    ''' newly created objects.
    ''' </summary>
    Public Overrides Sub AfterConstruction()
        MyBase.AfterConstruction()
        SyncLock _arnhidLock
        ' The lookup uses its own session, so it reads the database independently of the session
        ' this object belongs to.
        Dim s As New Session(XpoDefault.DataLayer)
        Dim sp As New SortProperty("ARNHID", DevExpress.Xpo.DB.SortingDirection.Descending)
        Dim _collReminders = New XPCollection(Of AutoReminderNotificationHistory)(s, Nothing, sp)

        ' This is set before Count so the lazy load fetches only the top row of the descending
        ' sort.
        _collReminders.TopReturnedObjects = 1
        If _collReminders.Count > 0 Then
            ' The field is assigned directly, so building the object raises no change
            ' notification.
            Me.fARNHID = _collReminders(0).ARNHID + 1
        Else

            Me.fARNHID = 1


        End If
        If Me.fARNHID <= _lastIssuedARNHID Then
            Me.fARNHID = _lastIssuedARNHID + 1
        End If
        _lastIssuedARNHID = Me.fARNHID
        ' The lookup session is released once the number has been copied into fARNHID.
        s.Dispose()
        End SyncLock
    End Sub

    Private fARNHID As Integer
    <Key()> Public Property ARNHID() As Integer
        Get
            Return fARNHID
        End Get
        Set(ByVal value As Integer)
            SetPropertyValue(Of Integer)("ARNHID", fARNHID, value)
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

    Private fSentTo As String
    ''' <summary>
    ''' Gets or sets who the Notification was sent to.
    ''' </summary>
    ''' <value>
    ''' Who the Notification was sent to.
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
    ''' Size(-1) gives an unlimited-length column, so the full notification text is kept, while
    ''' NotificationType holds one character and SentTo 50.
    ''' </summary>
    Private fNotificationDetail As String
    ''' <summary>
    ''' Gets or sets the Notification Detail.
    ''' </summary>
    ''' <value>
    ''' The Notification Detail.
    ''' </value>
    <Size(-1)> Public Property NotificationDetail() As String
        Get
            Return fNotificationDetail
        End Get
        Set(ByVal value As String)
            SetPropertyValue(Of String)("NotificationDetail", fNotificationDetail, value)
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

        Public ReadOnly Property ARNHID As OperandProperty
            Get
                Return New OperandProperty(GetNestedName("ARNHID"))
            End Get
        End Property

        Public ReadOnly Property SendDateTime As OperandProperty
            Get
                Return New OperandProperty(GetNestedName("SendDateTime"))
            End Get
        End Property

        Public ReadOnly Property NotificationType As OperandProperty
            Get
                Return New OperandProperty(GetNestedName("NotificationType"))
            End Get
        End Property

        Public ReadOnly Property SentTo As OperandProperty
            Get
                Return New OperandProperty(GetNestedName("SentTo"))
            End Get
        End Property

        Public ReadOnly Property NotificationDetail As OperandProperty
            Get
                Return New OperandProperty(GetNestedName("NotificationDetail"))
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
