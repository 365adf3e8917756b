' Lists one client's medications with name, notes, current and past flags and past date. It has
' the same shape as the medical conditions list. The medication name comes through the linked
' medication record. No sort is set.
Imports DevExpress.Xpo

Namespace Data
Public Class vwClientMedications

	Public Shared Function GetList(ClientGUID As Guid) As XPView
		Dim uow As New Session(XpoDefault.DataLayer)
		Dim returnClientMedications As XPView = New XPView(uow, GetType(ClientMedications))
		' Both current and past medications are kept. The current-only list adds a
		' MedicationCurrent condition instead.
		returnClientMedications.CriteriaString = "ClientGUID = '" & ClientGUID.ToString & "'"
		returnClientMedications.Properties.AddRange(New ViewProperty() {New ViewProperty("Medication", DevExpress.Xpo.SortDirection.None, "[Medications].[Medication]", False, True), New ViewProperty("Notes", DevExpress.Xpo.SortDirection.None, "[MedicationNotes]", False, True), New ViewProperty("Current", DevExpress.Xpo.SortDirection.None, "[MedicationCurrent]", False, True), New ViewProperty("Past", DevExpress.Xpo.SortDirection.None, "[MedicationPast]", False, True), New ViewProperty("Past Date", DevExpress.Xpo.SortDirection.None, "[MedicationPastDate]", False, True)})
		Return returnClientMedications
	End Function


End Class
End Namespace
