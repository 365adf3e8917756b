' Loads occupation rows into a new typed data set during construction, passes that set to the
' view, and on Update saves the set's row changes with the adapter the factory supplied at field
' initialization.
Option Strict On
Imports vellaLix.MPBF
Public Class OccupationsPresenter
    Private _view As IOccupationsPresenter
    Private _occupationsList As OccupationsDataSet
    Private _occupationsAdapter As IOccupationsDataAdapter = DataAdapterFactory.GetOccupationsDataAdapter

    Public Sub New(ByVal view As IOccupationsPresenter)
        Me.New(view, New vellaLix.MPBF.OccupationsDataSet)
    End Sub

    Private Sub New(ByVal view As IOccupationsPresenter, ByVal occupationsList As vellaLix.MPBF.OccupationsDataSet)
        _view = view
        _occupationsList = occupationsList
        Init()
    End Sub


    Private Sub Init()
        ' Fill runs inside the constructor chain, so a failing adapter makes construction itself
        ' fail.
        _occupationsAdapter.Fill(_occupationsList)
        _view.OccupationsList = Me.OccupationsList
    End Sub

    Public Property OccupationsList() As OccupationsDataSet
        Get
            Return _occupationsList
        End Get
        Set(ByVal value As OccupationsDataSet)
            _occupationsList = value
        End Set
    End Property

    Public Sub Update()
        _occupationsAdapter.Update(_occupationsList)
    End Sub


End Class
