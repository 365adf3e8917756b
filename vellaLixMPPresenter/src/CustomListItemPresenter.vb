' Binds every CustomListItem to the view for editing alongside a CustomList collection, with item
' edits and deletes held in one UnitOfWork until Update commits them. HasChanges lets the view
' check for pending saves or deletes first; Delete marks the object in the unit without removing
' it from the database.
Imports vellaLix.Data
Imports DevExpress.Xpo
Imports DevExpress.Data.Filtering

Public Class CustomListItemPresenter

    Private _view As ICustomListItem
    Private _customListItemList As XPCollection(Of Data.CustomListItem)
    Private _uow As New UnitOfWork

    Public Sub New(ByVal View As ICustomListItem)
        _view = View
        Init()
    End Sub

    Private Sub Init()
        ' The lists come from their own unit, so their edits fall outside _uow and are not saved
        ' by Update.
        Dim uow As New UnitOfWork
        _view.CustomListList = New XPCollection(Of Data.CustomList)(uow)
        _customListItemList = New XPCollection(Of Data.CustomListItem)(_uow)
        _view.CustomListItemList = _customListItemList
    End Sub

    Public Property CustomListItemList() As XPCollection(Of Data.CustomListItem)
        Get
            Return _customListItemList
        End Get
        Set(ByVal value As XPCollection(Of Data.CustomListItem))
            _customListItemList = value
        End Set
    End Property

    Public Function HasChanges() As Boolean
        If _uow.GetObjectsToSave.Count > 0 OrElse _uow.GetObjectsToDelete.Count > 0 Then
            Return True
        Else
            Return False
        End If
    End Function

    Public Sub Delete(deletedRecord As Data.CustomListItem)
        _uow.Delete(deletedRecord)
    End Sub

    Public Sub Update()
        _uow.CommitChanges()
    End Sub

End Class
