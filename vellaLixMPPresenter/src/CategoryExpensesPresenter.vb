' Loads every CategoryExpenses object into an XPO collection on its own UnitOfWork, binds it to
' the view, and commits edits from that session. HasChanges and Update both test the session's
' pending saves and deletes, so the view can ask before saving, and Update does nothing when
' neither list has entries. Setting Session replaces the unit that HasChanges and Update inspect,
' not the one the existing collection was built on.
Imports DevExpress.Xpo
Imports vellaLix.Data

Public Class CategoryExpenseSPresenter

    Private _Session As UnitOfWork
    Private _view As ICategoryExpenses
    Private _categoryExpensesList As XPCollection(Of Data.CategoryExpenses)

    Public Sub New(ByVal view As ICategoryExpenses)

        _view = view
        Init()

    End Sub

    Private Sub Init()

        _Session = New UnitOfWork
        _categoryExpensesList = New XPCollection(Of Data.CategoryExpenses)(_Session)
        _view.CategoryExpensesList = _categoryExpensesList

    End Sub

    Public Function HasChanges() As Boolean

        If _Session.GetObjectsToSave.Count > 0 Or _Session.GetObjectsToDelete.Count > 0 Then
            Return True
        Else
            Return False
        End If

    End Function


    Public Property CategoryExpensesList() As XPCollection(Of Data.CategoryExpenses)
        Get
            Return _categoryExpensesList
        End Get
        Set(ByVal value As XPCollection(Of Data.CategoryExpenses))
            _categoryExpensesList = value
        End Set
    End Property
    Public Property Session As UnitOfWork
        Get
            Return _Session
        End Get
        Set(ByVal value As UnitOfWork)
            _Session = value
        End Set
    End Property

    Public Sub Update()

        If _Session.GetObjectsToSave.Count > 0 Or _Session.GetObjectsToDelete.Count > 0 Then
            _Session.CommitChanges()
        End If

    End Sub
End Class
