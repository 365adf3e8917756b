' Declares Guid-keyed access to benefit types: full, paged and one-row fills, a row count, Update
' of a changed DataSet, and a settable Transaction. It does not extend IDataAdapter.
Namespace MPBF

    Public Interface IBenefitTypeDataAdapter
        Property Transaction() As System.Data.IDbTransaction
        Function Update(ByVal dataSet As DataSet) As Integer
        Function GetRecordCount() As Integer
        Function FillPage(ByVal dataSet As BenefitTypeDataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer
        Function Fill(ByVal dataSet As DataSet) As Integer
        Function FillByBenefitTypeGUID(ByVal dataSet As BenefitTypeDataSet, ByVal benefitTypeGUID As Guid) As Boolean
        Function Fill(ByVal dataSet As BenefitTypeDataSet) As Integer
        Function Fill(ByVal dataSet As BenefitTypeDataSet, ByVal benefitTypeGUID As Guid) As Integer
    End Interface

End Namespace
