' Contract for food categories in FoodCategoryDataSet. Rows can be fetched whole, paged, or
' restricted to one string food group ID, with matching count and paged forms for that filter. It
' also fetches a single category by string category ID and declares Update.
Namespace MPBF
    Public Interface IFoodCategoryDataAdapter
        ' Methods
        Function Update(ByVal dataSet As DataSet) As Integer
        Function GetRecordCount() As Integer
        Function FillPage(ByVal dataSet As FoodCategoryDataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer
        Function Fill(ByVal dataSet As DataSet) As Integer
        Function GetRecordCountByFoodGroupID(ByVal foodGroupID As String) As Integer
        Function FillPageByFoodGroupID(ByVal dataSet As FoodCategoryDataSet, ByVal foodGroupID As String, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer
        Function FillByFoodGroupID(ByVal dataSet As FoodCategoryDataSet, ByVal foodGroupID As String) As Integer
        ''' <summary>
        ''' Returns a Boolean, unlike the Fill overload that takes a category ID and returns an
        ''' Integer.
        ''' </summary>
        Function FillByFoodCategoryID(ByVal dataSet As FoodCategoryDataSet, ByVal foodCategoryID As String) As Boolean
        Function Fill(ByVal dataSet As FoodCategoryDataSet) As Integer
        Function Fill(ByVal dataSet As FoodCategoryDataSet, ByVal foodCategoryID As String) As Integer
    End Interface

End Namespace
