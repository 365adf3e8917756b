' Forwards ICalendarVisibilityDataReader calls to one CalendarVisibilityDataReader built in the
' constructor. Lookups are by integer practitioner or user ID, or by a user-calendar-view GUID.
' Each returns the inner object's IDataReader unchanged, and Close goes to that same instance.
Imports vellaLix.MPBF

Namespace MPBF.SQLCE

Public Class myCalendarVisibilityDataReader
    Implements ICalendarVisibilityDataReader
    ''' <summary>
    ''' Never reassigned after construction, so every Open and Close call on this wrapper uses the
    ''' same reader.
    ''' </summary>
    Private CVDR As CalendarVisibilityDataReader

    Public Sub New()
        CVDR = New CalendarVisibilityDataReader
    End Sub

    Public Sub Close() Implements ICalendarVisibilityDataReader.Close
        CVDR.Close()
    End Sub

    Public Function Open() As IDataReader Implements ICalendarVisibilityDataReader.Open
        Return CVDR.Open
    End Function

    Public Function OpenByPractitionerID(ByVal practitionerID As Integer) As IDataReader Implements ICalendarVisibilityDataReader.OpenByPractitionerID
        Return CVDR.OpenByPractitionerID(practitionerID)
    End Function

    Public Function OpenByUserCalendarViewGUID(ByVal userCalendarViewGUID As System.Guid) As IDataReader Implements ICalendarVisibilityDataReader.OpenByUserCalendarViewGUID
        Return CVDR.OpenByUserCalendarViewGUID(userCalendarViewGUID)
    End Function

    Public Function OpenByUserID(ByVal userID As Integer) As IDataReader Implements ICalendarVisibilityDataReader.OpenByUserID
        Return CVDR.OpenByUserID(userID)
    End Function
End Class

End Namespace
