Namespace MPBF
    ''' <summary>
    ''' Adds only Update_Override. Everything else comes from IInvoiceDetailsDataAdapter.
    ''' </summary>
    Public Interface IInvoiceDetailsDataAdapter1
        Inherits IInvoiceDetailsDataAdapter

        ' Methods
        Function Update_Override(ByVal dataSet As DataSet) As Integer
    End Interface

End Namespace
