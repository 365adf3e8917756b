' Declares Guid-keyed access to address types: whole and paged fills, a one-row fill, a row count,
' Update of a changed DataSet, and a settable Transaction so the work can join an IDbTransaction
' held elsewhere.
Namespace MPBF

    Public Interface IAddressTypeDataAdapter
        Property Transaction() As System.Data.IDbTransaction
        Function Update(ByVal dataSet As DataSet) As Integer
        Function GetRecordCount() As Integer
        Function FillPage(ByVal dataSet As AddressTypeDataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer
        Function Fill(ByVal dataSet As DataSet) As Integer
        Function FillByAddressTypeGUID(ByVal dataSet As AddressTypeDataSet, ByVal addressTypeGUID As Guid) As Boolean
        Function Fill(ByVal dataSet As AddressTypeDataSet) As Integer
        Function Fill(ByVal dataSet As AddressTypeDataSet, ByVal addressTypeGUID As Guid) As Integer
    End Interface

End Namespace
