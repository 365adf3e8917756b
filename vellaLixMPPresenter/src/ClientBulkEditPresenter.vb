' Gives the view Client collections chosen by an XPO criteria string, all loaded into one
' UnitOfWork so that edits and deletes from any of them commit together. GetClientList without
' arguments parses whatever ListCriteria holds. Delete only marks the object in the unit, and
' nothing reaches the database until Update calls CommitChanges.
Imports vellaLix.Data
Imports DevExpress.Xpo
Imports DevExpress.Data.Filtering

Public Class ClientBulkEditPresenter

    Private _view As IClientBulkEdit
    Private _ClientList As XPCollection(Of Data.Client)
    Private _uow As New UnitOfWork
    Private _listCriteria As String

    Public Property ListCriteria() As String
        Get
            Return _listCriteria
        End Get
        Set(ByVal value As String)
            _listCriteria = value
        End Set
    End Property


    Public Sub New(ByVal View As IClientBulkEdit)
        _view = View
        Init()
    End Sub

    Public Sub GetClientList()
        GetClientList(ListCriteria)
    End Sub

    Public Sub GetClientList(criteria As String)
        ' Each call builds a new collection on the shared _uow, so pending edits from earlier
        ' lists stay in the same unit and are committed along with the new ones.
        _view.ClientBulkEditList = New XPCollection(Of Data.Client)(_uow, CriteriaOperator.Parse(criteria), New SortProperty() {})
    End Sub

    Private Sub Init()

    End Sub

    Public Function HasChanges() As Boolean
        If _uow.GetObjectsToSave.Count > 0 OrElse _uow.GetObjectsToDelete.Count > 0 Then
            Return True
        Else
            Return False
        End If
    End Function

    Public Sub Delete(deletedRecord As Data.Client)
        _uow.Delete(deletedRecord)
    End Sub

    Public Sub Update()
        _uow.CommitChanges()
    End Sub

    Public Property ClientBulkEditList() As XPCollection(Of Data.Client)
        Get
            Return _ClientList
        End Get
        Set(ByVal value As XPCollection(Of Data.Client))
            _ClientList = value
        End Set
    End Property

End Class
