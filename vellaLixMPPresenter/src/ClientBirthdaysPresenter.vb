' Loads the clients whose birthdays fall between two dates, together with a practitioner list,
' into a view. The public constructor chains to a private one that takes new datasets and a
' birthdays adapter and then runs Init. Init fills the practitioners and seeds the view's dates
' from this presenter's defaults. GetClientBirthdays reads the dates back from the view, reduces
' them to month and day, and refills the shared birthdays dataset.
Imports MPBF = vellaLix.MPBF

<Serializable()> _
Public Class ClientBirthdaysPresenter
    Private _view As IClientBirthdays = Nothing
    Private _ClientBirthdaysList As MPBF.dpClientBirthdaysDataSet = Nothing
    Private _ClientBirthdaysAdapter As MPBF.IdpClientBirthdaysDataAdapter
    Private _PractitionerList As MPBF.dpPractitionerListDataSet
    Private _PractitionerListAdapter As MPBF.IdpPractitionerListDataAdapter = MPBF.DataAdapterFactory.GetdpPractitionerListDataAdapter()
    Private _startDate As Date = Date.Today
    ''' <summary>
    ''' The default range runs from today to seven days later.
    ''' </summary>
    Private _endDate As Date = DateAdd(DateInterval.Day, 7, Date.Today)

    Public Sub New(ByVal view As IClientBirthdays)
        Me.New(view, New MPBF.dpClientBirthdaysDataSet, New MPBF.dpPractitionerListDataSet)
    End Sub
    Private Sub New(ByVal view As IClientBirthdays, ByVal ClientBirthdaysList As MPBF.dpClientBirthdaysDataSet, ByVal PractitionerList As MPBF.dpPractitionerListDataSet)
        _view = view

        _ClientBirthdaysList = ClientBirthdaysList
        _PractitionerList = PractitionerList

        _ClientBirthdaysAdapter = MPBF.DataAdapterFactory.GetdpClientBirthdaysDataAdapter

        Init()
    End Sub
    Private Sub Init()
        _PractitionerListAdapter.Fill(_PractitionerList, False)
        _view.PractitionerList = _PractitionerList

        ' StartDate and EndDate only seed the view here; GetClientBirthdays reads the view's
        ' dates, so setting these properties later does not change a search.
        _view.StartDate = StartDate
        _view.EndDate = EndDate
    End Sub
    Public Sub GetClientBirthdays()

        ' The year is dropped and only month and day reach the adapter; a range from 28 December
        ' to 4 January arrives as month 12 day 28 and month 1 day 4.
        Dim lMonthSelectionStart, lDayStart, lMonthSelectionEnd, lDayEnd As Integer

        lMonthSelectionStart = Month(_view.StartDate)
        lMonthSelectionEnd = Month(_view.EndDate)

        lDayStart = _view.StartDate.Day
        lDayEnd = _view.EndDate.Day

        ' The list is cleared so that rows from an earlier search are not kept beside the new
        ' ones.
        _ClientBirthdaysList.Clear()

        _ClientBirthdaysAdapter.Fill(_ClientBirthdaysList, lMonthSelectionStart, lDayStart, lMonthSelectionEnd, lDayEnd)
        _view.CLientBirthdaysList = _ClientBirthdaysList
    End Sub

    Public Property StartDate() As Date
        Get
            Return _startDate
        End Get
        Set(ByVal value As Date)
            _startDate = value
        End Set
    End Property
    Public Property EndDate() As Date
        Get
            Return _endDate
        End Get
        Set(ByVal value As Date)
            _endDate = value
        End Set
    End Property

End Class
