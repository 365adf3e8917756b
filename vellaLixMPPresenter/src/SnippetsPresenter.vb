' Loads snippet rows into a new typed data set through a factory adapter during construction,
' hands the set to the view, and writes the set's pending changes back through the same adapter on
' Update.
Option Strict On
Imports vellaLix.MPBF
Public Class SnippetsPresenter
    Private _view As ISnippets

    Private _snippetsList As SnippetsDataSet
    Private _snippetsAdapter As ISnippetsDataAdapter = DataAdapterFactory.GetSnippetsDataAdapter

    Public Sub New(ByVal view As ISnippets)
        Me.New(view, New vellaLix.MPBF.SnippetsDataSet)
    End Sub


    Private Sub New(ByVal view As ISnippets, ByVal SnippetsList As vellaLix.MPBF.SnippetsDataSet)
        _view = view
        _snippetsList = SnippetsList
        Init()
    End Sub

    Private Sub Init()
        _snippetsAdapter.Fill(_snippetsList)
        _view.SnippetsList = Me.SnippetsList
    End Sub

    Public Property SnippetsList() As SnippetsDataSet
        Get
            Return _snippetsList
        End Get
        Set(ByVal value As SnippetsDataSet)
            _snippetsList = value
        End Set
    End Property



    Public Sub Update()
        ' Uses whatever set SnippetsList holds when called.
        _snippetsAdapter.Update(_snippetsList)
    End Sub



End Class
