' Loads every Account through an XPO UnitOfWork into a collection bound to the view, then commits
' edits made through that collection. The constructor builds the session and the collection in
' Init. Update commits only when that same session holds pending saves or deletes.
Imports vellaLix.MPBF
Imports DevExpress.Xpo
Public Class AccountPresenter
    Private _pSession As UnitOfWork
    Private _view As IAccount
    Private _accountList As XPCollection(Of Data.Account)

    Public Sub New(ByVal View As IAccount)
        _view = View
        Init()
    End Sub
    Private Sub Init()

        'Populate Account data grid
        _pSession = New UnitOfWork
        _accountList = New XPCollection(Of Data.Account)(_pSession)
        _view.AccountList = _accountList

    End Sub
    Public Property AccountList() As XPCollection(Of Data.Account)
        Get
            Return _accountList
        End Get
        Set(ByVal value As XPCollection(Of Data.Account))
            _accountList = value
        End Set
    End Property
    Public Property PSession() As UnitOfWork
        Get
            Return _pSession
        End Get
        Set(ByVal value As UnitOfWork)
            _pSession = value
        End Set
    End Property

    Public Sub Update()

        ' CommitChanges is skipped when nothing is pending; Or evaluates both counts before
        ' deciding.
        If _pSession.GetObjectsToSave.Count > 0 Or _pSession.GetObjectsToDelete.Count > 0 Then
            _pSession.CommitChanges()
        End If

    End Sub

End Class
