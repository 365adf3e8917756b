' Declares access to contact types by Integer key: whole, paged and one-row fills, a row count,
' Update and a settable Transaction. It does not extend IDataAdapter.
Namespace MPBF

    Public Interface IContactTypesDataAdapter
        Property Transaction() As System.Data.IDbTransaction
        Function Update(ByVal dataSet As DataSet) As Integer
        Function GetRecordCount() As Integer
        Function FillPage(ByVal dataSet As ContactTypesDataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer
        Function Fill(ByVal dataSet As DataSet) As Integer
        Function FillByContactTypeID(ByVal dataSet As ContactTypesDataSet, ByVal contactTypeID As Integer) As Boolean
        Function Fill(ByVal dataSet As ContactTypesDataSet) As Integer
        Function Fill(ByVal dataSet As ContactTypesDataSet, ByVal contactTypeID As Integer) As Integer
    End Interface

End Namespace
