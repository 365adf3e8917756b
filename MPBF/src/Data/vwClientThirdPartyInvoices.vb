' Lists invoices that name a client as the referenced client on an item, newest first, with ledger
' key, status, date and the billed party's client key.
Imports DevExpress.Xpo

Namespace Data
Public Class vwClientThirdPartyInvoices

    Public Shared Function GetList(ClientGUID As Guid) As XPView
        Dim uow As New Session(XpoDefault.DataLayer)
        Dim returnGLinvoice As XPView = New XPView(uow, GetType(InvoicesItems))
        ' The client is matched as the item's referenced client, not as the ledger entry's own
        ' client.
        returnGLinvoice.CriteriaString = "InvoiceItemReferencedClientGUID = '" & ClientGUID.ToString & "'"
        ' Every column is a grouping column. Items that share the same ledger entry and referenced
        ' client collapse into one row, so an invoice with three items for this client appears
        ' once.
        returnGLinvoice.Properties.AddRange(New ViewProperty() {New ViewProperty("GLID", DevExpress.Xpo.SortDirection.None, "[GeneralLedger].[GLID]", True, True), New ViewProperty("InvoiceStatus", DevExpress.Xpo.SortDirection.None, "[GeneralLedger].[InvoiceStatus]", True, True), New ViewProperty("InvoiceDate", DevExpress.Xpo.SortDirection.Descending, "[GeneralLedger].[GLTransactionDateTime]", True, True), New ViewProperty("InvoiceItemReferencedClientGUID", DevExpress.Xpo.SortDirection.None, "[InvoiceItemReferencedClientGUID]", True, True), New ViewProperty("ThirdPartyGUID", DevExpress.Xpo.SortDirection.None, "[GeneralLedger].[Client].[ClientGUID]", True, True), New ViewProperty("GLGUID", DevExpress.Xpo.SortDirection.None, "[GeneralLedger].[GLGUID]", True, True)})
        Return returnGLinvoice
    End Function

    
End Class
End Namespace
