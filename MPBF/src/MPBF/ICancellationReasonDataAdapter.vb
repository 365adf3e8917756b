' Declares Guid-keyed access to cancellation reasons. It extends IDataAdapter and adds a settable
' Transaction, whole and paged fills, a one-row fill, a row count and Update, with no foreign-key
' filters.
Namespace MPBF

    Public Interface ICancellationReasonDataAdapter
        Inherits System.Data.IDataAdapter
        Property Transaction() As System.Data.IDbTransaction
        Function Update(ByVal dataSet As DataSet) As Integer
        Function GetRecordCount() As Integer
        Function FillPage(ByVal dataSet As CancellationReasonDataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer
        Function Fill(ByVal dataSet As DataSet) As Integer
        Function FillByCancellationReasonGUID(ByVal dataSet As CancellationReasonDataSet, ByVal cancellationReasonGUID As Guid) As Boolean
        Function Fill(ByVal dataSet As CancellationReasonDataSet) As Integer
        Function Fill(ByVal dataSet As CancellationReasonDataSet, ByVal cancellationReasonGUID As Guid) As Integer
    End Interface

End Namespace
