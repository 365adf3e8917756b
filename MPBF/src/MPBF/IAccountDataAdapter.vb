' Defines what an account adapter must offer, all keyed by a Guid: fill everything, fill a page,
' fill one account, count rows, write a changed DataSet back, and take a shared IDbTransaction.
' Unlike several siblings it does not extend IDataAdapter, so it cannot be passed where an
' IDataAdapter is expected.
Namespace MPBF

    Public Interface IAccountDataAdapter
        Property Transaction() As System.Data.IDbTransaction
        Function Update(ByVal dataSet As DataSet) As Integer
        Function GetRecordCount() As Integer
        Function FillPage(ByVal dataSet As AccountDataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer
        Function Fill(ByVal dataSet As DataSet) As Integer
        Function FillByAccountGUID(ByVal dataSet As AccountDataSet, ByVal accountGUID As Guid) As Boolean
        Function Fill(ByVal dataSet As AccountDataSet) As Integer
        Function Fill(ByVal dataSet As AccountDataSet, ByVal accountGUID As Guid) As Integer
    End Interface

End Namespace
