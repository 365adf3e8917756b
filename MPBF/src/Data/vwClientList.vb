' Builds the client pick list: each client's key and "first last" name, sorted by that name. The
' caller chooses whether entry type 100 joins the usual entry type 1.
Imports DevExpress.Xpo
Imports System

Namespace Data
Public Class vwClientList
 
    Public Shared Function GetList(Optional IncludeDummyClientInList As Boolean = False) As XPView
        Dim uow As New Session(XpoDefault.DataLayer)
        Dim returnClientList As XPView = New XPView(uow, GetType(Client))
        ' True gives entry types 1 and 100. False, the default, gives type 1 only. Any other entry
        ' type is always left out.
        If IncludeDummyClientInList = True Then
            returnClientList.CriteriaString = "[ClientEntryTypeID] = 1 OR [ClientEntryTypeID] = 100"

        Else
            returnClientList.CriteriaString = "[ClientEntryTypeID] = 1"
        End If

        ' Sorting is on the joined name, so "Ann Lee" comes before "Bob Adams" even though Adams
        ' sorts first by surname.
        returnClientList.Properties.AddRange(New ViewProperty() {New ViewProperty("ClientGUID", DevExpress.Xpo.SortDirection.None, "[ClientGUID]", False, True), New ViewProperty("ClientFirstLastName", DevExpress.Xpo.SortDirection.Ascending, "[FirstName] + ' ' + [LastName]", False, True)})

        Return returnClientList
    End Function

End Class
End Namespace
