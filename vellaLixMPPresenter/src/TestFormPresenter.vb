' Binds all GEvent records to the view through a unit of work created in the constructor, and
' SaveChanges commits any edits made through that collection.
Imports vellaLix.Data
Imports DevExpress.Xpo

Public Class TestFormPresenter

    Private _view As ITestForm
    Private _uow As UnitOfWork

    Public Sub New(view As ITestForm)
        _view = view
        Call FillGEventList()
    End Sub

    Private Sub FillGEventList()

        _uow = New UnitOfWork(XpoDefault.DataLayer)

        _view.GEventsList = New XPCollection(Of GEvent)(_uow)

    End Sub

    Public Sub SaveChanges()

        Call _uow.CommitChanges()

    End Sub

End Class
