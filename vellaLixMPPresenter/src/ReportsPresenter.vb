' Gives the view an XPO collection of report definitions bound to a unit of work on the default
' data layer; edits and Delete calls are held in that unit until Update commits them, and
' HasChanges reports whether anything is pending.
Option Strict On
Imports DevExpress.Xpo
Imports vellaLix.Data
Public Class ReportsPresenter
    Private _view As IReports
    Private _reportList As XPCollection(Of ReportDefinition)
    Private _uow As New UnitOfWork(XpoDefault.DataLayer)


    Public Sub New(ByVal view As IReports)
        _view = view
        Init()
    End Sub

    Private Sub Init()
        _reportList = New XPCollection(Of ReportDefinition)(_uow)

        _view.ReportList = Me.ReportList

    End Sub

    Public Property ReportList() As XPCollection(Of ReportDefinition)
        Get
            Return _reportList
        End Get
        Set(ByVal value As XPCollection(Of ReportDefinition))
            _reportList = value
        End Set
    End Property

    Public Function HasChanges() As Boolean
        If _uow.GetObjectsToSave.Count > 0 _
            OrElse _uow.GetObjectsToDelete.Count > 0 Then Return True

        Return False

    End Function

    ''' <summary>
    ''' Only marks the object for deletion in the unit; the database row is removed when Update
    ''' commits.
    ''' </summary>
    Public Sub Delete(ByVal deletedRecord As Data.ReportDefinition)
        _uow.Delete(deletedRecord)
    End Sub

    Public Sub Update()
        _uow.CommitChanges()
    End Sub

End Class
