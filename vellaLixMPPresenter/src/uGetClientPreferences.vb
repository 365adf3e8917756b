' Reads one client's reminder and status flags when constructed and exposes them as Boolean
' properties. Each nullable column is read into its field, and a null value becomes False. Setting
' a property changes only the in-memory value; nothing here writes it back.
Imports vellaLix.MPBF

Public Class uGetClientPreferences

    Private _smsReminder As Boolean
    Private _emailReminder As Boolean
    Private _phoneReminder As Boolean
    Private _deceased As Boolean
    Private _caseClosed As Boolean

    Public Sub New(ByVal ClientGUID As Guid)
        ' The lookup runs in the constructor, so each instance reflects the client row as it stood
        ' when the instance was created.
        GetClientPrefs(ClientGUID)
    End Sub

    Public Property SMSReminder() As Boolean
        Get
            Return _smsReminder
        End Get
        Set(ByVal value As Boolean)
            _smsReminder = value
        End Set
    End Property

    Public Property EMailReminder() As Boolean
        Get
            Return _emailReminder
        End Get
        Set(ByVal value As Boolean)
            _emailReminder = value
        End Set
    End Property

    Public Property PhoneReminder() As Boolean
        Get
            Return _phoneReminder
        End Get
        Set(ByVal value As Boolean)
            _phoneReminder = value
        End Set
    End Property

    Public Property Deceased() As Boolean
        Get
            Return _deceased
        End Get
        Set(ByVal value As Boolean)
            _deceased = value
        End Set
    End Property

    Public Property CaseClosed() As Boolean
        Get
            Return _caseClosed
        End Get
        Set(ByVal value As Boolean)
            _caseClosed = value
        End Set
    End Property

    Private Sub GetClientPrefs(ByVal ClientGUID As Guid)

        Dim clientdataset As ClientDataSet = New ClientDataSet
        Dim clientdataadapter As IClientDataAdapter = DataAdapterFactory.GetClientDataAdapter

        ' Only the first returned row is read, so the GUID must match at least one client row or
        ' indexing Client(0) throws.
        clientdataadapter.FillByClientGUID(clientdataset, ClientGUID)

        ' The null flag is checked first because reading a null typed-dataset column throws; a
        ' null SMS preference counts as no SMS reminder.
        If clientdataset.Client(0).IsSMS_ReminderNull Then
            _smsReminder = False
        Else
            _smsReminder = clientdataset.Client(0).SMS_Reminder
        End If

        If clientdataset.Client(0).IsEmail_ReminderNull Then
            _emailReminder = False
        Else
            _emailReminder = clientdataset.Client(0).Email_Reminder
        End If

        If clientdataset.Client(0).IsPhone_ReminderNull Then
            _phoneReminder = False
        Else
            _phoneReminder = clientdataset.Client(0).Phone_Reminder
        End If

        If clientdataset.Client(0).IsDeceasedNull Then
            _deceased = False
        Else
            _deceased = clientdataset.Client(0).Deceased
        End If

        If clientdataset.Client(0).IsClientCustomCheck1Null Then
            _caseClosed = False
        Else
            'Named as Case Closed
            _caseClosed = clientdataset.Client(0).ClientCustomCheck1
        End If

    End Sub

End Class
