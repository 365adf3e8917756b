' Binds every CustomListField to the view for editing, together with a CustomList collection for
' lookups, and holds field edits and deletes in one UnitOfWork. HasChanges reports whether that
' unit has pending saves or deletes; Delete only marks an object there, and Update commits all of
' them.
Imports vellaLix.Data
Imports DevExpress.Xpo
Imports DevExpress.Data.Filtering

Public Class CustomListFieldPresenter

    Private _view As ICustomListField
    Private _customListFieldList As XPCollection(Of Data.CustomListField)
    Private _uow As New UnitOfWork

    Public Sub New(ByVal View As ICustomListField)
        _view = View
        Init()
    End Sub

    Private Sub Init()
        ' The CustomList collection uses a separate local unit, so Update never commits changes
        ' made to those lists.
        Dim uow As New UnitOfWork
        _view.CustomListList = New XPCollection(Of Data.CustomList)(uow)
        _customListFieldList = New XPCollection(Of Data.CustomListField)(_uow)
        _view.CustomListFieldList = _customListFieldList
    End Sub

    Public Property CustomListFieldList() As XPCollection(Of Data.CustomListField)
        Get
            Return _customListFieldList
        End Get
        Set(ByVal value As XPCollection(Of Data.CustomListField))
            _customListFieldList = value
        End Set
    End Property

    Public Function HasChanges() As Boolean
        If _uow.GetObjectsToSave.Count > 0 OrElse _uow.GetObjectsToDelete.Count > 0 Then
            Return True
        Else
            Return False
        End If
    End Function

    Public Sub Delete(deletedRecord As Data.CustomListField)
        _uow.Delete(deletedRecord)
    End Sub

    Public Sub Update()
        _uow.CommitChanges()
    End Sub

End Class
