' Declares reader access to calendar visibility: open all rows, one row by Guid, or rows by
' practitioner or user Integer key, then Close with no argument.
Namespace MPBF

    Public Interface ICalendarVisibilityDataReader
        Function Open() As IDataReader
        Function OpenByUserCalendarViewGUID(ByVal userCalendarViewGUID As Guid) As IDataReader
		Function OpenByPractitionerID(ByVal practitionerID As Integer) As IDataReader
		Function OpenByUserID(ByVal userID As Integer) As IDataReader
        Sub Close()
    End Interface

End Namespace
