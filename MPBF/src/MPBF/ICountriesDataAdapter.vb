' Declares access to countries by Integer key. It extends IDataAdapter, has a settable
' Transaction, and offers whole, paged and one-row fills, a row count and Update.
Namespace MPBF

    Public Interface ICountriesDataAdapter
        Inherits System.Data.IDataAdapter
        Property Transaction() As System.Data.IDbTransaction
        Function Update(ByVal dataSet As DataSet) As Integer
        Function GetRecordCount() As Integer
        Function FillPage(ByVal dataSet As CountriesDataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer
        Function Fill(ByVal dataSet As DataSet) As Integer
        Function FillByCountryID(ByVal dataSet As CountriesDataSet, ByVal countryID As Integer) As Boolean
        Function Fill(ByVal dataSet As CountriesDataSet) As Integer
        Function Fill(ByVal dataSet As CountriesDataSet, ByVal countryID As Integer) As Integer
    End Interface

End Namespace
