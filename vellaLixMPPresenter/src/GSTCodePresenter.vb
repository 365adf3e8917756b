' Loads every GSTCode into a collection on one UnitOfWork and hands it to the view. Edits made
' through the collection and objects passed to Delete stay pending in that unit. HasChanges
' reports whether any are pending, and Update commits them together. Setting GSTCodeList replaces
' the stored collection but leaves the unit unchanged.
Imports vellaLix.Data
Imports DevExpress.Xpo
Imports DevExpress.Data.Filtering

Public Class GSTCodePresenter

    Private _view As IGSTCode
    Private _gSTCodeList As XPCollection(Of Data.GSTCode)
    Private _uow As New UnitOfWork

    Public Sub New(ByVal View As IGSTCode)
        _view = View
        Init()
    End Sub

    Private Sub Init()
        _gSTCodeList = New XPCollection(Of Data.GSTCode)(_uow)
        _view.GSTCodeList = _gSTCodeList
    End Sub

    Public Function HasChanges() As Boolean
        If _uow.GetObjectsToSave.Count > 0 OrElse _uow.GetObjectsToDelete.Count > 0 Then
            Return True
        Else
            Return False
        End If
    End Function

    Public Sub Delete(deletedRecord As Data.GSTCode)
        _uow.Delete(deletedRecord)
    End Sub

    Public Sub Update()
        _uow.CommitChanges()
    End Sub

    Public Property GSTCodeList() As XPCollection(Of Data.GSTCode)
        Get
            Return _gSTCodeList
        End Get
        Set(ByVal value As XPCollection(Of Data.GSTCode))
            _gSTCodeList = value
        End Set
    End Property
End Class
