' Contract for food analysis rows in FoodAnalysisDataSet, fetched whole, paged or by string food
' group ID, with a count and Update. Unlike FoodCategory, it declares no paged or counted form for
' the food group key.
Namespace MPBF
    Public Interface IFoodAnalysisDataAdapter
        ' Methods
        Function Update(ByVal dataSet As DataSet) As Integer
        Function GetRecordCount() As Integer
        Function FillPage(ByVal dataSet As FoodAnalysisDataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer
        Function Fill(ByVal dataSet As DataSet) As Integer
        Function FillByFoodGroupID(ByVal dataSet As FoodAnalysisDataSet, ByVal foodGroupID As String) As Boolean
        Function Fill(ByVal dataSet As FoodAnalysisDataSet) As Integer
        Function Fill(ByVal dataSet As FoodAnalysisDataSet, ByVal foodGroupID As String) As Integer
    End Interface

End Namespace
