' Contract for food rows in FoodDataSet, filtered by string food category ID or fetched by string
' food ID, with paging, counts and Update.
Namespace MPBF
    Public Interface IFoodDataAdapter
        ''' <summary>
        ''' A settable IDbTransaction lets the caller hand the adapter a transaction it has opened.
        ''' It is the only member here outside the fill, count and update set.
        ''' </summary>
        Property Transaction() As System.Data.IDbTransaction
        ' Methods
        Function Update(ByVal dataSet As DataSet) As Integer
        Function GetRecordCount() As Integer
        Function FillPage(ByVal dataSet As FoodDataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer
        Function Fill(ByVal dataSet As DataSet) As Integer
        Function GetRecordCountByFoodCategoryID(ByVal foodCategoryID As String) As Integer
        Function FillPageByFoodCategoryID(ByVal dataSet As FoodDataSet, ByVal foodCategoryID As String, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer
        Function FillByFoodCategoryID(ByVal dataSet As FoodDataSet, ByVal foodCategoryID As String) As Integer
        Function FillByFoodID(ByVal dataSet As FoodDataSet, ByVal foodID As String) As Boolean
        Function Fill(ByVal dataSet As FoodDataSet) As Integer
        Function Fill(ByVal dataSet As FoodDataSet, ByVal foodID As String) As Integer
    End Interface

End Namespace
