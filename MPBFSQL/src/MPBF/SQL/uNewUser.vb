' Creates and saves a single calendar visibility row for a newly added user, so their own calendar
' is listed for them.
Option Explicit On 

Imports System.Data.SqlClient
Imports System.Data.SqlTypes

Namespace MPBF.SQL
Public Class uNewUser

    Public Shared Sub AddCalendar(ByVal intUserID As Integer)
        'Will arrange the new user so that new user is in the drop down list

        Dim CVT As CalendarVisibilityDataSet = New CalendarVisibilityDataSet
        Dim CVDA As CalendarVisibilityDataAdapter = New CalendarVisibilityDataAdapter
        Dim CVRow As CalendarVisibilityDataSet.CalendarVisibilityRow = CVT.CalendarVisibility.NewCalendarVisibilityRow

        With CVRow
            .UserID = intUserID
            .ShowCalendar = True
            ' PractitionerID is set to the user's own ID. The available-calendars query joins
            ' Users on PractitionerID and filters on UserID, so it then returns this user's own
            ' calendar.
            .PractitionerID = intUserID
            .CalendarReadOnly = False
            .CalendarBackColour = &HFFC0FFC0
        End With

        CVT.CalendarVisibility.AddCalendarVisibilityRow(CVRow)

        CVDA.Update(CVT)

    End Sub

End Class
End Namespace
