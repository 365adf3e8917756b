' Loads and saves one user's calendar-visibility rows. The presenter keeps a single dataset:
' GetCalendars fills it for the user ID given at construction and returns that same object for the
' caller to edit. UpdateVisibleCalendars then writes the edits through the adapter and raises
' CalendarVisibilityChanged with the same dataset. GetUsers stands apart and returns a fresh user
' list on each call.
Imports vellaLix.Data
Imports vellaLix.MPBF

Public Class CalendarVisibilityPresenter

#Region "Private Members"

    Private _view As ICalendarVisibility

    Private _userID As Integer
    Private daCalendars As ICalendarVisibilityDataAdapter = DataAdapterFactory.GetCalendarVisibilityDataAdapter
    Private dsCalendars As New CalendarVisibilityDataSet

    ''' <summary>
    ''' Being private, this constructor forces callers to supply the view and the user ID.
    ''' </summary>
    Private Sub New()

    End Sub
#End Region

#Region "Constructors"

    Public Sub New(ByVal view As ICalendarVisibility, ByVal userID As Integer)
        _view = view
        _userID = userID
    End Sub

#End Region

#Region "Event Publication"
    Public Event CalendarVisibilityChanged(ByVal _dsCalendars As CalendarVisibilityDataSet)
#End Region

#Region "Public Methods and Properties"
    Public Function GetUsers() As MPBF.dpUserListDataSet
        Dim daUsers As IdpUserListDataAdapter = DataAdapterFactory.GetdpUserListDataAdapter
        Dim dsUsers As New dpUserListDataSet
        daUsers.Fill(dsUsers, False)
        Return dsUsers
    End Function
    Public Function GetCalendars() As CalendarVisibilityDataSet
        daCalendars.FillByUserID(dsCalendars, _userID)
        Return dsCalendars
    End Function
    Public Sub UpdateVisibleCalendars()

        'Do a data adapter update
        daCalendars.Update(dsCalendars)

        ' The event is raised only after Update returns, so listeners are not notified if the
        ' update throws.
        RaiseEvent CalendarVisibilityChanged(dsCalendars)
    End Sub
#End Region

End Class
