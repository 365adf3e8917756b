' Extends the general-ledger adapter with a Transaction property, a Fill that takes a DataRow, an
' Update_Override, and invoice settings. Those settings include flags for multiple clients per
' invoice, price editing and print confirmation, plus a base location ID.
Namespace MPBF
    Public Interface IGeneralLedgerDataAdapter1
        Inherits IGeneralLedgerDataAdapter
        Property Transaction() As System.Data.IDbTransaction
        Overloads Function Fill(ByVal dataSet As GeneralLedgerDataSet, ByVal dataRecord As System.Data.DataRow) As Integer

        ' Methods
        Function GetMultipleClientsPerInvoice() As Boolean
        ''' <summary>
        ''' Pairs with GetMultipleClientsPerInvoice.
        ''' </summary>
        Sub SetMultipleClientsPerInvoice(ByVal allowMultipleClientsPerInvoice As Boolean)
        Function Update_Override(ByVal dataSet As DataSet) As Integer
        Function GetAllowInvoicePriceEditing() As Boolean
        Function GetConfirmInvoicePrintedOK() As Boolean
        Function GetBaseLocationID() As Integer
        Sub SetInvoiceNumberingPerLocation(ByVal value As Boolean)
        Sub SetAllowInvoicePriceEditing(ByVal value As Boolean)
        Sub SetConfirmInvoicePrintedOK(ByVal value As Boolean)
        Function GetMYOBDepositAccNo() As String
        Sub SetMYOBDepositAccNo(ByVal accountNo As String)
    End Interface

End Namespace
