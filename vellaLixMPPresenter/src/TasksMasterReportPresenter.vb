' Loads tasks and the client, practitioner and template lookups into the view as XPO collections,
' all bound to one shared UnitOfWork. Deleting and saving commit through that same unit, and the
' task list is then reloaded so the view matches the stored data.
Imports DevExpress.XtraEditors
Imports DevExpress.Xpo
Imports DevExpress.Data.Filtering
Imports vellaLix.Data

Public Class TasksMasterReportPresenter

    ''' <summary>
    ''' The unit is created with the presenter on the default data layer. Replacing it through uow
    ''' affects only collections loaded afterwards.
    ''' </summary>
    Private _uow As UnitOfWork = New UnitOfWork(XpoDefault.DataLayer)
    Private _view As ITasksMasterReport

    Public Property uow() As UnitOfWork
        Get
            Return _uow
        End Get
        Set(value As UnitOfWork)
            _uow = value
        End Set
    End Property

    Public Sub New(view As ITasksMasterReport)
        _view = view
    End Sub

    Public Sub GetTaskList()

        Dim criteria, maxCriteria As String
        criteria = String.Format("{0}", _view.StartDate.ToString("yyyy-MM-dd HH:mm:ss", System.Globalization.CultureInfo.InvariantCulture))
        ' Adding 86399 seconds moves an end date at midnight to 23:59:59 of that day, so tasks due
        ' during that day are within the range.
        maxCriteria = String.Format("{0}", DateAdd(DateInterval.Second, 86399, _view.EndDate).ToString("yyyy-MM-dd HH:mm:ss", System.Globalization.CultureInfo.InvariantCulture))

        ' Tasks with no due date are always listed, and SMS replies are always left out.
        _view.TaskList = New XPCollection(Of vellaLix.Data.Task)(_uow, CriteriaOperator.Parse("(([DateDue] >= ?  AND [DateDue] < ?) OR [DateDue] IS NULL) AND IsSMSReply = 0", CDate(criteria), CDate(maxCriteria)),
            New SortProperty("DateDue", DevExpress.Xpo.DB.SortingDirection.Ascending))

    End Sub

    Public Sub GetClientList()

        'Get a list of all clients (not abandoned client enquiries)
        Dim cops As CriteriaOperator = CriteriaOperator.Parse("ClientEntryTypeID = 1")

        _view.ClientList = New XPCollection(Of Client)(_uow, cops, New SortProperty("FullName", DevExpress.Xpo.DB.SortingDirection.Ascending))

    End Sub


    Public Sub GetPractitionerList()

        _view.PractitionerList = New XPCollection(Of Users)(_uow, Nothing, _
                    New SortProperty("UserFirstLastName", DevExpress.Xpo.DB.SortingDirection.Ascending))

    End Sub

    Public Sub GetTaskTemplateList()
        _view.TaskTemplateList = New XPCollection(Of TaskTemplate)(_uow, Nothing, _
                    New SortProperty("Name", DevExpress.Xpo.DB.SortingDirection.Ascending))

    End Sub

    Public Sub DeleteTask(theObject As Object)

        _uow.Delete(theObject)
        Call SaveChanges()

    End Sub

    Public Function HasChanges() As Boolean
        ' Or evaluates both counts, and the result is True when anything is pending, either to
        ' save or to delete.
        Return _uow.GetObjectsToSave.Count > 0 Or _uow.GetObjectsToDelete.Count > 0
    End Function

    ''' <summary>
    ''' The commit is followed by a reload, so deleted or edited tasks show their stored state.
    ''' </summary>
    Public Sub SaveChanges()
        Call _uow.CommitChanges()

        Call GetTaskList()

    End Sub
End Class
