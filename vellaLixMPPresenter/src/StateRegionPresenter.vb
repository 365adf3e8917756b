' Binds an XPO collection of state regions to a unit of work on the default data layer and gives
' it to the view. Edits made through the collection and Delete calls stay pending in that unit:
' HasChanges checks for queued saves or deletes, and Update commits them.
Option Strict On
Imports DevExpress.Xpo
Imports vellaLix.Data
Public Class StateRegionPresenter
    Private _view As IStateRegion
    Private _stateRegionList As XPCollection(Of StateRegion)
    Private _uow As New UnitOfWork(XpoDefault.DataLayer)

    Public Sub New(ByVal view As IStateRegion)
        _view = view
        Init()
    End Sub

    Private Sub Init()
        _stateRegionList = New XPCollection(Of StateRegion)(_uow)
        _view.StateRegionList = _stateRegionList
    End Sub

    Public Function HasChanges() As Boolean
        If _uow.GetObjectsToSave.Count > 0 _
            OrElse _uow.GetObjectsToDelete.Count > 0 Then Return True

        Return False

    End Function

    Public Sub Delete(ByVal deletedRecord As Data.StateRegion)
        ' Queues the deletion; nothing reaches the database until Update.
        _uow.Delete(deletedRecord)
    End Sub

    Public Sub Update()
        _uow.CommitChanges()
    End Sub

    Public Property StateRegionList() As XPCollection(Of StateRegion)
        Get
            Return _stateRegionList
        End Get
        Set(ByVal value As XPCollection(Of StateRegion))
            _stateRegionList = value
        End Set
    End Property

End Class
