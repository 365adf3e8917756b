' Lists one client's medical conditions with description, notes, current and past flags and past
' date. The description comes through the linked condition record, the rest from the client's own
' rows. No sort is set.
Imports DevExpress.Xpo

Namespace Data
Public Class vwClientMedicalConditions

	Public Shared Function GetList(ClientGUID As Guid) As XPView
		Dim uow As New Session(XpoDefault.DataLayer)
		Dim returnClientMedicalConditions As XPView = New XPView(uow, GetType(ClientMedicalConditions))
		' The Guid is written as text in quotes. Rows of other clients are left out.
		returnClientMedicalConditions.CriteriaString = "ClientGUID = '" & ClientGUID.ToString & "'"
		' Column names such as "Medical Condition" and "Past Date" contain spaces. Code that reads
		' a column by name must use them exactly.
		returnClientMedicalConditions.Properties.AddRange(New ViewProperty() {New ViewProperty("Medical Condition", DevExpress.Xpo.SortDirection.None, "[MedicalCondition].[MedicalConditionDescription]", False, True), New ViewProperty("Notes", DevExpress.Xpo.SortDirection.None, "[MedicalConditionNotes]", False, True), New ViewProperty("Current", DevExpress.Xpo.SortDirection.None, "[MedicalConditionCurrent]", False, True), New ViewProperty("Past", DevExpress.Xpo.SortDirection.None, "[MedicalConditionPast]", False, True), New ViewProperty("Past Date", DevExpress.Xpo.SortDirection.None, "[MedicalConditionPastDate]", False, True)})
		Return returnClientMedicalConditions
	End Function


End Class
End Namespace
