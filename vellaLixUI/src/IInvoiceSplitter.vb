' View contract for splitting an invoice amount between the client and a third-party biller chosen
' from a supplied list.
Imports vellaLix.MPBF
Public Interface IInvoiceSplitter
    Property ClientAmount() As Decimal
    Property ClientGUID() As Guid
    Property ThirdPartyAmount() As Decimal
    Property ThirdPartyGuid() As Guid
    WriteOnly Property ThirdPartyBillerList As dpClientListDataSet
End Interface
