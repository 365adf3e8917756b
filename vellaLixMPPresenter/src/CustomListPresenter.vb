' Loads every CustomList into a collection on one UnitOfWork, binds it to the view, and saves
' through that unit. Delete marks an object there, HasChanges is true while any save or delete is
' pending, and Update commits them. Setting CustomListList swaps the stored collection without
' changing the unit.
Imports vellaLix.Data
Imports DevExpress.Xpo
Imports DevExpress.Data.Filtering

Public Class CustomListPresenter

    Private _view As ICustomList
    Private _customListList As XPCollection(Of Data.CustomList)
    Private _uow As New UnitOfWork

    Public Sub New(ByVal View As ICustomList)
        _view = View
        Init()
    End Sub

    Private Sub Init()
        _customListList = New XPCollection(Of Data.CustomList)(_uow)
        _view.CustomListList = _customListList
    End Sub

    Public Property CustomListList() As XPCollection(Of Data.CustomList)
        Get
            Return _customListList
        End Get
        Set(ByVal value As XPCollection(Of Data.CustomList))
            _customListList = value
        End Set
    End Property

    Public Function HasChanges() As Boolean
        If _uow.GetObjectsToSave.Count > 0 OrElse _uow.GetObjectsToDelete.Count > 0 Then
            Return True
        Else
            Return False
        End If
    End Function

    Public Sub Delete(deletedRecord As Data.CustomList)
        _uow.Delete(deletedRecord)
    End Sub

    Public Sub Update()
        _uow.CommitChanges()
    End Sub

End Class
