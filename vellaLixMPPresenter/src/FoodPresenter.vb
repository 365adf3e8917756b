' Fills a FoodDataSet for editing and a FoodCategoryDataSet of categories for the view, each
' through an adapter from DataAdapterFactory. The public constructor supplies empty datasets, and
' the private one stores them before Init runs. Update writes only the food rows; the category
' adapter exists only inside Init.
Imports vellaLix.MPBF

Public Class FoodPresenter
    Private _view As IFood
    Private _FoodList As MPBF.FoodDataSet
    Private _FoodCategoryList As MPBF.FoodCategoryDataSet
    Private _FoodAdapter As MPBF.IFoodDataAdapter = MPBF.DataAdapterFactory.GetFoodDataAdapter

    Public Sub New(ByVal view As IFood)
        Me.New(view, New MPBF.FoodDataSet, New MPBF.FoodCategoryDataSet)

    End Sub
    Private Sub New(ByVal view As IFood, ByVal Foodlist As MPBF.FoodDataSet, ByVal FoodCategoryList As MPBF.FoodCategoryDataSet)

        _view = view
        _FoodList = Foodlist
        _FoodCategoryList = FoodCategoryList
        Init()

    End Sub

    Private Sub Init()

        _FoodAdapter.Fill(_FoodList)
        _view.FoodList = Me.FoodList

        ' The view gets the category dataset before it is filled, but the object filled below is
        ' the same one, so the view holds the rows once Init finishes.
        _view.FoodCategoryList = Me.FoodCategoryList

        'Get Food Categories
        Dim cFoodCategoryAdapter As MPBF.IFoodCategoryDataAdapter = MPBF.DataAdapterFactory.GetFoodCategoryDataAdapter
        cFoodCategoryAdapter.Fill(_FoodCategoryList)


    End Sub

    Public Property FoodList() As MPBF.FoodDataSet
        Get
            Return _FoodList
        End Get
        Set(ByVal value As MPBF.FoodDataSet)
            _FoodList = value
        End Set
    End Property

    Public Property FoodCategoryList() As MPBF.FoodCategoryDataSet
        Get
            Return _FoodCategoryList
        End Get
        Set(ByVal value As MPBF.FoodCategoryDataSet)
            _FoodCategoryList = value
        End Set
    End Property

    Public Sub Update()

        _FoodAdapter.Update(_FoodList)

    End Sub

End Class
