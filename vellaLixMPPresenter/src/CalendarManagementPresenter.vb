''' <summary>
''' Backs a calendar-visibility screen with XPO. The constructor opens one shared UnitOfWork and
''' gives the view the enabled users, sorted by name. GetCalendars binds one user's visibility rows,
''' limited to enabled practitioners, to that same session, and SaveChanges commits edits made
''' there. AddCV writes through its own session instead.
''' </summary>
Public Class CalendarManagementPresenter
    Private _uow As DevExpress.Xpo.UnitOfWork
    Private _view As ICalendarManagement
    Private _calList As DevExpress.Xpo.XPCollection(Of Data.CalendarVisibility)

    Sub New(ByVal view As ICalendarManagement)
        MyBase.New()
        Me._view = view
        Init()
    End Sub

    Private Sub Init()
        ' Uow must exist before the user list and before GetCalendars, since both collections are
        ' bound to it.
        Uow = New DevExpress.Xpo.UnitOfWork(DevExpress.Xpo.XpoDefault.DataLayer)
        _view.UserList = New DevExpress.Xpo.XPCollection(Of Data.Users)(Uow, DevExpress.Data.Filtering.CriteriaOperator.Parse("UserEnabled = 1"), New DevExpress.Xpo.SortProperty("UserFirstLastName", DevExpress.Xpo.DB.SortingDirection.Ascending))
    End Sub

    Public Sub GetCalendars(UserID1 As Integer)
        ' The integer is concatenated into the criteria, so UserID1 = 7 gives "UserID = 7 AND
        ' Practitioner.UserEnabled = 1".
        _calList = New DevExpress.Xpo.XPCollection(Of Data.CalendarVisibility)(Uow, DevExpress.Data.Filtering.CriteriaOperator.Parse("UserID = " & UserID1 & " AND Practitioner.UserEnabled = 1"))
        _view.CalendarList = _calList
    End Sub

    Public Sub SaveChanges()
        ' Commits everything pending in the shared session, including edits made through
        ' CalendarList.
        Uow.CommitChanges()
    End Sub

    Public Sub AddCV(Userid1 As Integer, PractitionerId As Integer)
        ' This separate session commits at once, independent of SaveChanges, and an already built
        ' CalendarList is not refreshed here.
        Using uow1 = New DevExpress.Xpo.UnitOfWork(DevExpress.Xpo.XpoDefault.DataLayer)
        Dim conf As New Data.CalendarVisibility(uow1)
        ' FindObject returns Nothing when no user matches, which leaves Practitioner empty.
        conf.Practitioner = uow1.FindObject(Of Data.Users)(DevExpress.Data.Filtering.CriteriaOperator.Parse("UserID = " & PractitionerId))
        conf.UserID = Userid1
        uow1.CommitChanges()
        End Using
    End Sub

    Public Sub DeleteRecord(RecordID As Guid)

    End Sub

    Public Property Uow As DevExpress.Xpo.UnitOfWork
        Get
            Return _uow
        End Get
        Set(value As DevExpress.Xpo.UnitOfWork)
            _uow = value
        End Set
    End Property
End Class
