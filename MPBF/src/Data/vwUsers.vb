' Builds the list of enabled users as ID and "first last" name, sorted by that name.
Imports DevExpress.Xpo

Namespace Data
Public Class vwUsers
	Public Shared Function GetList() As XPView
		Dim uow As New Session(XpoDefault.DataLayer)
		Dim returnUsersList As XPView = New XPView(uow, GetType(Users))
		returnUsersList.CriteriaString = "[UserEnabled] = 1"
		' The joined name uses one space and is the only sorted column, so users come in
		' alphabetical order of first name.
		returnUsersList.Properties.AddRange(New ViewProperty() {New ViewProperty("UserID", DevExpress.Xpo.SortDirection.None, "[UserID]", False, True), New ViewProperty("UserFirstLastName", DevExpress.Xpo.SortDirection.Ascending, "[UserFirstname] + ' ' + [UserLastName]", False, True)})
		Return returnUsersList

	End Function

End Class
End Namespace
