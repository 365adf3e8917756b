' Returns one client's current medical conditions as an XPView over ClientMedicalConditions,
' filtered by client key and the current flag.
Imports DevExpress.Xpo

Namespace Data
Public Class vwClientMedicalConditionsCurrent

	Public Shared Function GetList(ClientGUID As Guid) As XPView
		' The view reads its rows through this session, so the session stays open after the method
		' returns.
		Dim uow As New Session(XpoDefault.DataLayer)
		Dim returnClientMedicalConditions As XPView = New XPView(uow, GetType(ClientMedicalConditions))
		' Same source as vwClientMedicalConditions, limited to rows flagged current. Only
		' condition and notes are returned.
		returnClientMedicalConditions.CriteriaString = "ClientGUID = '" & ClientGUID.ToString & "' AND MedicalConditionCurrent = 1"
		' The description is read through the MedicalCondition reference, and "Medical Condition",
		' space included, is the column name callers see.
		returnClientMedicalConditions.Properties.AddRange(New ViewProperty() {New ViewProperty("Medical Condition", DevExpress.Xpo.SortDirection.None, "[MedicalCondition].[MedicalConditionDescription]", False, True), New ViewProperty("Notes", DevExpress.Xpo.SortDirection.None, "[MedicalConditionNotes]", False, True)})
		Return returnClientMedicalConditions
	End Function


End Class
End Namespace
