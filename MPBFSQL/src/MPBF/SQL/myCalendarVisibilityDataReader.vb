' Puts the calendar visibility reader behind ICalendarVisibilityDataReader, forwarding every open
' variant and Close unchanged to one inner CalendarVisibilityDataReader. All four calls share that
' instance, so a reader opened by any variant is closed by the same wrapper's Close.
Option Explicit On 

Namespace MPBF.SQL
Public Class myCalendarVisibilityDataReader
    Implements vellaLix.MPBF.ICalendarVisibilityDataReader

    ''' <summary>
    ''' Created once per wrapper; the wrapper adds no filtering or argument checks, so IDs and GUIDs
    ''' reach this reader as given.
    ''' </summary>
    Private CVDR As New vellaLix.MPBF.SQL.CalendarVisibilityDataReader

    Public Sub Close() Implements MPBF.ICalendarVisibilityDataReader.Close
        CVDR.Close()
    End Sub

    Public Function Open() As System.Data.IDataReader Implements MPBF.ICalendarVisibilityDataReader.Open
        Return CVDR.Open()
    End Function

    Public Function OpenByPractitionerID(ByVal practitionerID As Integer) As System.Data.IDataReader Implements MPBF.ICalendarVisibilityDataReader.OpenByPractitionerID
        Return CVDR.OpenByPractitionerID(practitionerID)
    End Function

    Public Function OpenByUserCalendarViewGUID(ByVal userCalendarViewGUID As System.Guid) As System.Data.IDataReader Implements MPBF.ICalendarVisibilityDataReader.OpenByUserCalendarViewGUID
        Return CVDR.OpenByUserCalendarViewGUID(userCalendarViewGUID)
    End Function

    Public Function OpenByUserID(ByVal userID As Integer) As System.Data.IDataReader Implements MPBF.ICalendarVisibilityDataReader.OpenByUserID
        Return CVDR.OpenByUserID(userID)
    End Function

End Class
End Namespace
