' Fills a FoodCategoryDataSet for editing and a FoodGroupsDataSet for the view's group choices,
' each through its own adapter from DataAdapterFactory. The public constructor supplies empty
' datasets, and the private one stores them before Init fills both. Update saves only the food
' categories; the groups adapter is local to Init, so group changes are not written back here.
Imports vellaLix.MPBF

Public Class FoodCategorysPresenter

    Private _view As IFoodCategorys
    Private _FoodCategorysList As MPBF.FoodCategoryDataSet
    Private _FoodGroupList As MPBF.FoodGroupsDataSet
    Private _FoodCategorysAdapter As MPBF.IFoodCategoryDataAdapter = MPBF.DataAdapterFactory.GetFoodCategoryDataAdapter

    Public Sub New(ByVal view As IFoodCategorys)
        Me.New(view, New MPBF.FoodCategoryDataSet, New MPBF.FoodGroupsDataSet)

    End Sub
    Private Sub New(ByVal view As IFoodCategorys, ByVal FoodCategoryslist As MPBF.FoodCategoryDataSet, ByVal FoodGroupList As MPBF.FoodGroupsDataSet)

        _view = view
        _FoodCategorysList = FoodCategoryslist
        _FoodGroupList = FoodGroupList
        Init()

    End Sub

    Private Sub Init()

        _FoodCategorysAdapter.Fill(_FoodCategorysList)
        _view.FoodCategorysList = Me.FoodCategorysList

        'Fill Food Groups
        Dim aFoodGroupAdapter As MPBF.IFoodGroupsDataAdapter = MPBF.DataAdapterFactory.GetFoodGroupsDataAdapter
        ' FoodGroupList here is the property, which returns the dataset the private constructor
        ' stored.
        aFoodGroupAdapter.Fill(FoodGroupList)
        _view.FoodGroups = FoodGroupList

    End Sub

    Public Property FoodCategorysList() As MPBF.FoodCategoryDataSet
        Get
            Return _FoodCategorysList
        End Get
        Set(ByVal value As MPBF.FoodCategoryDataSet)
            _FoodCategorysList = value
        End Set
    End Property

    Public Property FoodGroupList() As MPBF.FoodGroupsDataSet
        Get
            Return _FoodGroupList
        End Get
        Set(ByVal value As MPBF.FoodGroupsDataSet)
            _FoodGroupList = value
        End Set
    End Property

    Public Sub Update()

        _FoodCategorysAdapter.Update(_FoodCategorysList)

    End Sub

End Class
