' Extends the invoice details adapter and System.Data.IDataAdapter with a Transaction property, a
' DataRow-based Fill and an Update_Override.
Namespace MPBF
    Public Interface IInvoiceDetailsDataAdapter1
        Inherits System.Data.IDataAdapter
        Inherits IInvoiceDetailsDataAdapter
        Property Transaction() As System.Data.IDbTransaction
        Overloads Function Fill(ByVal dataSet As InvoiceDetailsDataSet, ByVal dataRecord As System.Data.DataRow) As Integer

        ' Methods
        Function Update_Override(ByVal dataSet As DataSet) As Integer
    End Interface

End Namespace
