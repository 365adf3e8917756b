' Lists one client's supplements with description and quantity. The description comes from the
' linked supplement record.
Imports DevExpress.Xpo

Namespace Data
Public Class vwClientSupplements

	Public Shared Function GetList(ClientGUID As Guid) As XPView
		Dim uow As New Session(XpoDefault.DataLayer)
		Dim returnClientSupplements As XPView = New XPView(uow, GetType(ClientSupplements))
		' The filter follows the Client reference to its key, where the medication lists use a
		' ClientGUID property.
		returnClientSupplements.CriteriaString = "Client.ClientGUID = '" & ClientGUID.ToString & "'"
		returnClientSupplements.Properties.AddRange(New ViewProperty() {New ViewProperty("Supplement", DevExpress.Xpo.SortDirection.None, "[Supplements].[SupplementDescription]", False, True), New ViewProperty("Quantity", DevExpress.Xpo.SortDirection.None, "[SupplementQty]", False, True)})
		Return returnClientSupplements
	End Function

End Class
End Namespace
