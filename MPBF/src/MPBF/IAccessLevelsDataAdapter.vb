' Declares the contract for loading and saving access-level rows by Integer key. It offers
' whole-table fills, fills of a page given startRow and maxRows, a bare row count, and Update for
' changed rows. Its settable Transaction lets a caller attach an IDbTransaction it already holds.
Namespace MPBF

    Public Interface IAccessLevelsDataAdapter
        Inherits System.Data.IDataAdapter
        Property Transaction() As System.Data.IDbTransaction
        Function Update(ByVal dataSet As DataSet) As Integer
        Function GetRecordCount() As Integer
        Function FillPage(ByVal dataSet As AccessLevelsDataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer
        Function Fill(ByVal dataSet As DataSet) As Integer
        Function FillByAccessLevelID(ByVal dataSet As AccessLevelsDataSet, ByVal accessLevelID As Integer) As Boolean
        Function Fill(ByVal dataSet As AccessLevelsDataSet) As Integer
        Function Fill(ByVal dataSet As AccessLevelsDataSet, ByVal accessLevelID As Integer) As Integer
    End Interface

End Namespace
