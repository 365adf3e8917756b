' Fills a supplements data set through the factory adapter while the presenter is constructed,
' passes the set to the view, and on Update saves the added, changed and deleted rows of the set
' SupplementsList holds.
Option Strict On
Imports vellaLix.MPBF
Public Class SupplementsPresenter
    Private _view As ISupplements
    Private _SupplementsList As SupplementsDataSet
    Private _SupplementsAdapter As ISupplementsDataAdapter = DataAdapterFactory.GetSupplementsDataAdapter

    Public Sub New(ByVal view As ISupplements)
        Me.New(view, New vellaLix.MPBF.SupplementsDataSet)
    End Sub


    Private Sub New(ByVal view As ISupplements, ByVal Supplementslist As vellaLix.MPBF.SupplementsDataSet)
        _view = view
        _SupplementsList = Supplementslist
        Init()
    End Sub


    Private Sub Init()
        ' Runs inside construction, so a failing Fill makes the constructor fail.
        _SupplementsAdapter.Fill(_SupplementsList)
        _view.SupplementsList = Me.SupplementsList
    End Sub

    Public Property SupplementsList() As MPBF.SupplementsDataSet
        Get
            Return _SupplementsList
        End Get
        Set(ByVal value As MPBF.SupplementsDataSet)
            _SupplementsList = value
        End Set
    End Property

    Public Sub Update()
        _SupplementsAdapter.Update(_SupplementsList)
    End Sub

End Class
