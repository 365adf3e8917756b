' Contract for insurance types in InsuranceTypeDataSet, keyed by an integer ID rather than a GUID.
' It offers whole, paged and single-row fills, a count, and an Update that takes any DataSet.
Namespace MPBF
    Public Interface IInsuranceTypeDataAdapter
        ' Methods
        Function Update(ByVal dataSet As DataSet) As Integer
        Function GetRecordCount() As Integer
        Function FillPage(ByVal dataSet As InsuranceTypeDataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer
        Function Fill(ByVal dataSet As DataSet) As Integer
        Function FillByInsuranceTypeID(ByVal dataSet As InsuranceTypeDataSet, ByVal insuranceTypeID As Integer) As Boolean
        Function Fill(ByVal dataSet As InsuranceTypeDataSet) As Integer
        Function Fill(ByVal dataSet As InsuranceTypeDataSet, ByVal insuranceTypeID As Integer) As Integer
    End Interface

End Namespace
