' Gives the view an XPO collection of task templates bound to one unit of work; changes made
' through it and objects passed to Delete remain pending until Update commits them, and HasChanges
' tells whether any save or delete is queued.
Option Strict On
Imports DevExpress.Xpo
Imports vellaLix.Data
Imports vellaLix.MPBF
Public Class TaskTemplatePresenter
    Private _view As ITaskTemplate
    Private _TaskList As XPCollection(Of TaskTemplate)
    Private _uow As New UnitOfWork(XpoDefault.DataLayer)

    Public Sub New(ByVal view As ITaskTemplate)
        _view = view
        Init()
    End Sub


    Private Sub Init()
        _TaskList = New XPCollection(Of TaskTemplate)(_uow)
        _view.TaskTemplateList = Me.TaskList
    End Sub

    Public Property TaskList() As XPCollection(Of TaskTemplate)
        Get
            Return _TaskList
        End Get
        Set(ByVal value As XPCollection(Of TaskTemplate))
            _TaskList = value
        End Set
    End Property

    Public Function HasChanges() As Boolean
        If _uow.GetObjectsToSave.Count > 0 _
            OrElse _uow.GetObjectsToDelete.Count > 0 Then Return True

        Return False
    End Function

    ''' <summary>
    ''' Marks the template for deletion within the unit; Update performs it.
    ''' </summary>
    Public Sub Delete(ByVal deletedRecord As Data.TaskTemplate)
        _uow.Delete(deletedRecord)
    End Sub

    Public Sub Update()
        _uow.CommitChanges()
    End Sub

End Class
