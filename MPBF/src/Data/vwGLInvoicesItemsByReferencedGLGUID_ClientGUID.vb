' Finds the keys of invoice items that match three things: one ledger entry, the client on that
' entry, and the client the item refers to.
Imports System
Imports DevExpress.Xpo
Imports DevExpress.Data.Filtering

Namespace Data
Public Class vwGLInvoicesItemsByReferencedGLGUID_ClientGUID

    Public Shared Function GetList(GLGUID As Guid, ClientGUID As Guid, ReferencedClientGUID As Guid) As XPView
        Dim uow As New Session(XpoDefault.DataLayer)

        Dim returnInvoiceItem As XPView = New XPView(uow, GetType(InvoicesItems))
        ' All three conditions must hold. An item whose ledger entry is billed to another client
        ' is left out, even when the GL key and the referenced client match.
        returnInvoiceItem.CriteriaString = "GeneralLedger.GLGUID = '" & GLGUID.ToString & "' AND GeneralLedger.Client.ClientGUID = '" & ClientGUID.ToString & "' AND InvoiceItemReferencedClientGUID = '" & ReferencedClientGUID.ToString & "'"
        returnInvoiceItem.Properties.AddRange(New ViewProperty() {New ViewProperty("InvoiceItemGUID", DevExpress.Xpo.SortDirection.None, "[InvoiceItemGUID]", False, True)})
        Return returnInvoiceItem
    End Function



End Class
End Namespace
