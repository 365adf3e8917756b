' Builds two email lists over the client email records, each row pairing an email address with its
' owning client's key, names and friendly ID. Both methods add the same six columns one at a time
' and differ only in the filter. The first keeps primary addresses of clients on the mailing list.
' The second keeps every address of clients off it. Each returned view keeps the session created
' inside its method.
Imports DevExpress.Xpo

Namespace Data
Public Class vwClientEmails

	Public Shared Function GetClientEmails() As XPView
		Dim uow As New Session(XpoDefault.DataLayer)
		Dim emailView As XPView = New XPView(uow, GetType(Email))
		' Both flags must be 1. A mailing-list client whose only addresses are non-primary gives
		' no row.
		emailView.CriteriaString = "Client.MailingList = 1 AND PrimaryEmail = 1"
		' The ID column holds the client's key, not the email's, so a client with two primary
		' addresses appears twice under the same ID.
		emailView.Properties.AddRange(New ViewProperty() {New ViewProperty("ID", DevExpress.Xpo.SortDirection.None, "Client.ClientGUID", False, True)})
		emailView.Properties.AddRange(New ViewProperty() {New ViewProperty("FirstName", DevExpress.Xpo.SortDirection.None, "Client.FirstName", False, True)})
		emailView.Properties.AddRange(New ViewProperty() {New ViewProperty("LastName", DevExpress.Xpo.SortDirection.None, "Client.LastName", False, True)})
		emailView.Properties.AddRange(New ViewProperty() {New ViewProperty("ClientID", DevExpress.Xpo.SortDirection.None, "Client.FriendlyClientID", False, True)})
		emailView.Properties.AddRange(New ViewProperty() {New ViewProperty("Email", DevExpress.Xpo.SortDirection.None, "EmailAddress", False, True)})
		emailView.Properties.AddRange(New ViewProperty() {New ViewProperty("PrimaryEmail", DevExpress.Xpo.SortDirection.None, "PrimaryEmail", False, True)})
		Return emailView
	End Function
	Public Shared Function GetClientUnSubscribed() As XPView
		Dim uow As New Session(XpoDefault.DataLayer)
		Dim emailView As XPView = New XPView(uow, GetType(Email))
		' No PrimaryEmail condition here, so a client off the list has a row for each address. The
		' PrimaryEmail column tells them apart.
		emailView.CriteriaString = "Client.MailingList = 0"
		emailView.Properties.AddRange(New ViewProperty() {New ViewProperty("ID", DevExpress.Xpo.SortDirection.None, "Client.ClientGUID", False, True)})
		emailView.Properties.AddRange(New ViewProperty() {New ViewProperty("FirstName", DevExpress.Xpo.SortDirection.None, "Client.FirstName", False, True)})
		emailView.Properties.AddRange(New ViewProperty() {New ViewProperty("LastName", DevExpress.Xpo.SortDirection.None, "Client.LastName", False, True)})
		emailView.Properties.AddRange(New ViewProperty() {New ViewProperty("ClientID", DevExpress.Xpo.SortDirection.None, "Client.FriendlyClientID", False, True)})
		emailView.Properties.AddRange(New ViewProperty() {New ViewProperty("Email", DevExpress.Xpo.SortDirection.None, "EmailAddress", False, True)})
		emailView.Properties.AddRange(New ViewProperty() {New ViewProperty("PrimaryEmail", DevExpress.Xpo.SortDirection.None, "PrimaryEmail", False, True)})
		Return emailView
	End Function

End Class
End Namespace
