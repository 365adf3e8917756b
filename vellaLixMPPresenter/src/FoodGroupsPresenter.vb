Imports vellaLix.MPBF

Public Class FoodGroupsPresenter

    Private _view As IFoodGroups
    Private _FoodGroupsList As MPBF.FoodGroupsDataSet
    Private _FoodGroupsAdapter As MPBF.IFoodGroupsDataAdapter = MPBF.DataAdapterFactory.GetFoodGroupsDataAdapter

    Public Sub New(ByVal view As IFoodGroups)
        Me.New(view, New MPBF.FoodGroupsDataSet)

    End Sub
    Private Sub New(ByVal view As IFoodGroups, ByVal FoodGroupslist As MPBF.FoodGroupsDataSet)

        _view = view
        _FoodGroupsList = FoodGroupslist
        Init()

    End Sub

    Private Sub Init()

        _FoodGroupsAdapter.Fill(_FoodGroupsList)
        _view.FoodGroupsList = Me.FoodGroupsList

    End Sub

    Public Property FoodGroupsList() As MPBF.FoodGroupsDataSet
        Get
            Return _FoodGroupsList
        End Get
        Set(ByVal value As MPBF.FoodGroupsDataSet)
            _FoodGroupsList = value
        End Set
    End Property

    Public Sub Update()

        _FoodGroupsAdapter.Update(_FoodGroupsList)

    End Sub

End Class
