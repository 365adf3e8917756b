' Contract for health fund rows in HealthFundDataSet, fetched whole, paged or by GUID, with a
' count and Update.
Namespace MPBF
    Public Interface IHealthFundDataAdapter
        Inherits System.Data.IDataAdapter
        ' Methods
        Function Update(ByVal dataSet As DataSet) As Integer
        Function GetRecordCount() As Integer
        Function FillPage(ByVal dataSet As HealthFundDataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer
        Function Fill(ByVal dataSet As DataSet) As Integer
        Function FillByHealthFundGUID(ByVal dataSet As HealthFundDataSet, ByVal healthFundGUID As Guid) As Boolean
        Function Fill(ByVal dataSet As HealthFundDataSet) As Integer
        Function Fill(ByVal dataSet As HealthFundDataSet, ByVal healthFundGUID As Guid) As Integer
    End Interface

End Namespace
