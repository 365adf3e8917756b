' Builds an export view with one row per Phone object. It reads each phone's number, extension,
' primary flag and type text, plus the owning client's key and names through the Phone's Client
' reference.
Imports System
Imports DevExpress.Xpo
Imports DevExpress.Data.Filtering

Namespace Data
    Public Class vwClientPhoneExport
        Public Shared Function GetList() As XPView
            ' Each call opens a new session on the default data layer, and the returned view loads
            ' its rows through that session.
            Dim ses As Session = New Session(XpoDefault.DataLayer)
            Dim list As XPView = New XPView(ses, GetType(Phone))
            ' Every column is fetched with no grouping or sorting, so a client with several phones
            ' appears once per phone.
            list.Properties.AddRange(New ViewProperty() {New ViewProperty("ClientGUID", SortDirection.None, "[Client].[ClientGUID]", False, True), _
                                                         New ViewProperty("FirstName", SortDirection.None, "[Client].[FirstName]", False, True), _
                                                         New ViewProperty("LastName", SortDirection.None, "[Client].[LastName]", False, True), _
                                                           New ViewProperty("PhoneNo", SortDirection.None, "[PhoneNo]", False, True), _
                                                         New ViewProperty("PhoneExtension", SortDirection.None, "[PhoneExtension]", False, True), _
                                                             New ViewProperty("PrimaryPhone", SortDirection.None, "[PrimaryPhone]", False, True), _
                                                         New ViewProperty("PhoneType", SortDirection.None, "[PhoneType].[PhoneType_]", False, True)})
            Return list
        End Function
    End Class
End Namespace
