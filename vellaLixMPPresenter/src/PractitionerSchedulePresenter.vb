' Exposes practitioner schedules as an XPO collection bound to a unit of work. Each GetSchedules
' call replaces the unit of work and gives the view a new collection. UpdateSchedule commits
' whichever unit of work is current, so uncommitted edits are lost if GetSchedules runs again
' first.
Imports DevExpress.Xpo
Imports MPBF = vellaLix.MPBF
Imports vellaLix.Data

Public Class PractitionerSchedulePresenter
    Private _uowPractitionerSchedule As UnitOfWork
    Private _view As IPractitionerSchedule

    Public Sub New(ByVal view As IPractitionerSchedule)
        _view = view

        Init()
    End Sub

    Private Sub Init()
        GetSchedules()
    End Sub

    Public Sub UpdateSchedule()
        _uowPractitionerSchedule.CommitChanges()
    End Sub

    Public Sub GetSchedules()
        _uowPractitionerSchedule = New UnitOfWork(XpoDefault.DataLayer)

        Dim xpcPractitionerSchedule As New XPCollection(Of PractitionerSchedule)(_uowPractitionerSchedule)
        ' Removing an object from the collection marks it for deletion, so the next commit deletes
        ' its row.
        xpcPractitionerSchedule.DeleteObjectOnRemove = True
        _view.ScheduleList = xpcPractitionerSchedule
    End Sub

    Public ReadOnly Property PractitionerList() As vwAvailableCalendarsDataSet
        Get
            Return _view.Practitioners
        End Get
    End Property
    Public ReadOnly Property Session() As UnitOfWork
        Get
            Return _uowPractitionerSchedule
        End Get
    End Property

End Class
