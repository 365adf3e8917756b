' Contract for food groups in FoodGroupsDataSet, keyed by a string food group ID, with whole,
' paged and single-group fills, a count and Update. The same string key filters FoodCategory and
' FoodAnalysis.
Namespace MPBF
    Public Interface IFoodGroupsDataAdapter
        ' Methods
        Function Update(ByVal dataSet As DataSet) As Integer
        Function GetRecordCount() As Integer
        Function FillPage(ByVal dataSet As FoodGroupsDataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer
        Function Fill(ByVal dataSet As DataSet) As Integer
        Function FillByFoodGroupID(ByVal dataSet As FoodGroupsDataSet, ByVal foodGroupID As String) As Boolean
        Function Fill(ByVal dataSet As FoodGroupsDataSet) As Integer
        Function Fill(ByVal dataSet As FoodGroupsDataSet, ByVal foodGroupID As String) As Integer
    End Interface

End Namespace
