' Gives contact records for printing as views of eight columns: keys, client names, date, time,
' contact type and message detail. One method selects a single contact by its key. The other
' selects all of one client's contacts, newest date first. The class inherits XPView, but both
' shared methods build and return plain XPView objects over the contact records. Each view keeps
' the UnitOfWork created inside its method.
Imports DevExpress.Xpo

Namespace Data
Public Class vwClientPhonePrint
	Inherits XPView
	Public Shared Function GetByContactGUID(ContactGUID As Guid) As XPView
		Dim uow As New UnitOfWork(XpoDefault.DataLayer)
		Dim returnConsultations As XPView = New XPView(uow, GetType(Contacts))
		' The field name comes from the contact's Fields metadata, so a renamed property changes
		' the filter with it. A given contact key matches at most one row, or none.
		returnConsultations.CriteriaString = String.Format("{0} = '{1}'", Contacts.Fields.ContactGUID.PropertyName, ContactGUID)
		returnConsultations.Properties.AddRange(New ViewProperty() {New ViewProperty("ContactGUID", DevExpress.Xpo.SortDirection.None, Contacts.Fields.ContactGUID, False, False), New ViewProperty("ClientGUID", DevExpress.Xpo.SortDirection.None, Contacts.Fields.Client.ClientGUID.PropertyName, False, False), New ViewProperty("ClientFirstName", DevExpress.Xpo.SortDirection.None, Contacts.Fields.Client.FirstName.PropertyName, False, True), New ViewProperty("ClientLastName", DevExpress.Xpo.SortDirection.None, Contacts.Fields.Client.LastName.PropertyName, False, True), New ViewProperty("Date", DevExpress.Xpo.SortDirection.None, Contacts.Fields.ContactDate.PropertyName, False, True), New ViewProperty("Time", DevExpress.Xpo.SortDirection.None, Contacts.Fields.ContactTime.PropertyName, False, True), New ViewProperty("ContactType", DevExpress.Xpo.SortDirection.None, Contacts.Fields.ContactTypes.ContactType, False, True), New ViewProperty("MessageDetail", DevExpress.Xpo.SortDirection.None, Contacts.Fields.MessageDetail.PropertyName, False, True)})
		Return returnConsultations
	End Function

	Public Shared Function GetByClientGUID(ClientGUID As Guid) As XPView
		Dim uow As New UnitOfWork(XpoDefault.DataLayer)
		Dim returnConsultations As XPView = New XPView(uow, GetType(Contacts))
		' This filter follows the contact's Client reference, so it picks every contact of that
		' client.
		returnConsultations.CriteriaString = String.Format("{0} = '{1}'", Contacts.Fields.Client.ClientGUID.PropertyName, ClientGUID)
		' Only Date has a sort direction. Two contacts on the same day are not ordered by Time in
		' this view.
		returnConsultations.Properties.AddRange(New ViewProperty() {New ViewProperty("ContactGUID", DevExpress.Xpo.SortDirection.None, Contacts.Fields.ContactGUID, False, False), New ViewProperty("ClientGUID", DevExpress.Xpo.SortDirection.None, Contacts.Fields.Client.ClientGUID.PropertyName, False, False), New ViewProperty("ClientFirstName", DevExpress.Xpo.SortDirection.None, Contacts.Fields.Client.FirstName.PropertyName, False, True), New ViewProperty("ClientLastName", DevExpress.Xpo.SortDirection.None, Contacts.Fields.Client.LastName.PropertyName, False, True), New ViewProperty("Date", DevExpress.Xpo.SortDirection.Descending, Contacts.Fields.ContactDate.PropertyName, False, True), New ViewProperty("Time", DevExpress.Xpo.SortDirection.None, Contacts.Fields.ContactTime.PropertyName, False, True), New ViewProperty("ContactType", DevExpress.Xpo.SortDirection.None, Contacts.Fields.ContactTypes.ContactType.PropertyName, False, True), New ViewProperty("MessageDetail", DevExpress.Xpo.SortDirection.None, Contacts.Fields.MessageDetail.PropertyName, False, True)})
		Return returnConsultations
	End Function

End Class
End Namespace
