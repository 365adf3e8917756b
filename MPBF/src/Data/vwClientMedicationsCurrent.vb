' A shorter medication list for one client: only rows marked current, with just name and notes.
Imports DevExpress.Xpo

Namespace Data
Public Class vwClientMedicationsCurrent

	Public Shared Function GetList(ClientGUID As Guid) As XPView
		Dim uow As New Session(XpoDefault.DataLayer)
		Dim returnClientMedications As XPView = New XPView(uow, GetType(ClientMedications))
		' String.Format writes the Guid in the same form as Guid.ToString does in the sibling
		' lists.
		returnClientMedications.CriteriaString = String.Format("ClientGUID = '{0}' AND MedicationCurrent = 1", ClientGUID)
		returnClientMedications.Properties.AddRange(New ViewProperty() {New ViewProperty("Medication", DevExpress.Xpo.SortDirection.None, "[Medications].[Medication]", False, True), New ViewProperty("Notes", DevExpress.Xpo.SortDirection.None, "[MedicationNotes]", False, True)})
		Return returnClientMedications
	End Function


End Class
End Namespace
