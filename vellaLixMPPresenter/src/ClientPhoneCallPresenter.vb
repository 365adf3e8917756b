#Region " Imports "

Imports vellaLix.MPBF
Imports System.Linq

#End Region ' Imports

''' <summary>
''' Presenter for recording a new phone call. It loads the client list on construction and adds one
''' Contacts row per SaveCall.
''' </summary>
Public Class ClientPhoneCallPresenter

#Region " Members "

    ''' <summary>
    ''' The view that is controlled by this presenter.
    ''' </summary>
    ''' <remarks></remarks>
    Private _view As IClientPhoneCall

#End Region ' Members

#Region " Constructor "

    ''' <summary>
    ''' Initialises the presenter.
    ''' </summary>
    ''' <param name="view">The view under control of the presenter.</param>
    ''' <remarks></remarks>
    Public Sub New(ByVal view As IClientPhoneCall)
        _view = view
        Init()
    End Sub

#End Region  ' Constructor

#Region " Initialise "

    Private Sub Init()
        Dim dsClientList As dpClientListDataSet
        Dim adpClientList As IdpClientListDataAdapter

        dsClientList = New dpClientListDataSet
        adpClientList = DataAdapterFactory.GetdpClientListDataAdapter
        adpClientList.Fill(dsClientList, 1, 0, MPLicense.Config.IncludeInactiveClientsInClientList, False)
        _view.ClientList = dsClientList
    End Sub
#End Region ' Initialise

#Region " Public Methods "

    ''' <summary>
    ''' Saves the phone call record to the database.
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub SaveCall()
        ' The ContactType should be from ApplicationContacts

        Dim cds As ContactsDataSet
        Dim adp As IContactsDataAdapter

        cds = New ContactsDataSet
        adp = DataAdapterFactory.GetContactsDataAdapter

        Dim cr As ContactsDataSet.ContactsRow
        cr = cds.Contacts.NewContactsRow

        With cr
            .ClientGUID = _view.PhoneCall.ClientGUID
            .ContactDate = Today
            .ContactTime = DateTime.Now
            .ContactTypeID = ApplicationEnums.ContactType.Phone
            ' Only Nothing gets the default text. An empty string is stored as it is.
            If _view.PhoneCall.CallNotes Is Nothing Then
                .MessageDetail = "Phone Call"
            Else
                .MessageDetail = _view.PhoneCall.CallNotes
            End If
            'grab seconds as a long and create a string
            Dim myTimeSpan As TimeSpan
            ' TimeElapsed is in seconds. For example, 3725 gives "1:2:5": parts are not
            ' zero-padded, and Hours counts only within one day.
            myTimeSpan = TimeSpan.FromSeconds(_view.PhoneCall.TimeElapsed)
            .TimeElapsed = myTimeSpan.Hours.ToString & ":" & _
                myTimeSpan.Minutes.ToString & ":" & _
                myTimeSpan.Seconds.ToString
        End With

        cds.Contacts.AddContactsRow(cr)
        adp.Update(cds)

    End Sub

#End Region ' Public Methods

End Class
