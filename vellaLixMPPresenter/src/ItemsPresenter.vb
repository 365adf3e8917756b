' Gives the view an editable collection of Items plus account and GST code lookup lists, all bound
' to one XPO unit of work on the default data layer. Because the three collections share that
' unit, HasChanges and Update see and commit every pending edit made through any of them.
Option Strict On
Imports DevExpress.Xpo
Imports vellaLix.Data
Public Class ItemsPresenter
    Private _view As IItems
    Private _ItemsUOW As UnitOfWork
    Private _ItemsList As XPCollection(Of Items)

    Public Sub New(ByVal view As IItems)
        _view = view
        Init()
    End Sub



    Private Sub Init()
        _ItemsUOW = New UnitOfWork(XpoDefault.DataLayer)
        Me.ItemsList = New XPCollection(Of Items)(_ItemsUOW)
        _view.ItemsList = Me.ItemsList
        GetAccountList()
        GetGSTCodeList()
    End Sub

    Private Sub GetGSTCodeList()
        Dim gstcodes As New XPCollection(Of GSTCode)(_ItemsUOW)

        _view.GSTCodeList = gstcodes
    End Sub

    Private Sub GetAccountList()
        Dim accounts As New XPCollection(Of Account)(_ItemsUOW)

        _view.AccountList = accounts
    End Sub

    Public Property ItemsList() As XPCollection(Of Items)
        Get
            Return _ItemsList
        End Get
        Set(ByVal value As XPCollection(Of Items))
            _ItemsList = value
        End Set
    End Property

    ''' <summary>
    ''' True when the unit of work holds any object queued for saving or deleting; Or evaluates both
    ''' counts.
    ''' </summary>
    Public Function HasChanges() As Boolean
        Return _ItemsUOW.GetObjectsToSave.Count > 0 Or _ItemsUOW.GetObjectsToDelete.Count > 0
    End Function

    Public Sub Update()
        _ItemsUOW.CommitChanges()
    End Sub

    
End Class
