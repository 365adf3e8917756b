' Lists the clients named on one invoice's items, paired with that invoice's ledger key.
Imports DevExpress.Xpo

Namespace Data
Public Class vwThirdPartyInvoiceClients

    Public Shared Function GetList(InvoiceGUID As Guid) As XPView
        Dim uow As New Session(XpoDefault.DataLayer)
        Dim returnInvoicesItems As XPView = New XPView(uow, GetType(InvoicesItems))
        returnInvoicesItems.CriteriaString = "[GeneralLedger].[GLGUID] = '" & InvoiceGUID.ToString & "'"
        ' Both columns group, so a client referenced on several items of the invoice appears once.
        ' For example, three items for two clients give two rows.
        returnInvoicesItems.Properties.AddRange(New ViewProperty() {New ViewProperty("InvoiceItemReferencedClientGUID", DevExpress.Xpo.SortDirection.None, "[InvoiceItemReferencedClientGUID]", True, True), New ViewProperty("GLGUID", DevExpress.Xpo.SortDirection.None, "[GeneralLedger].[GLGUID]", True, True)})
        Return returnInvoicesItems

    End Function

End Class
End Namespace
