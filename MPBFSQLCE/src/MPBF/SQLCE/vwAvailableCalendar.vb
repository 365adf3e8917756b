' Holds one row of the available-calendars query as typed properties. These are the title, the
' practitioner's first and last names, the show and read-only flags, the practitioner and user IDs
' from the visibility row, and a back colour stored as an Integer. All properties except
' CalendarPractitionerFullName are plain get/set pairs over their own private fields. That one is
' computed on each read from the two name properties, mirroring the same expression in the query.
Imports vellaLix.MPBF
Imports System.Data
Imports Deklarit.Data
Imports Deklarit.EnterpriseLibrary.Security
Imports System.Security.Cryptography

Imports System.Data.SqlServerCe

Namespace MPBF.SQLCE
Public Class vwAvailableCalendar

    Private _title As String
    Private _userFirstName As String
    Private _userLastName As String
    Private _showCalendar As Boolean
    Private _calendarReadOnly As Boolean
    Private _calendarVisibilityPractitionerID As Integer
    Private _calendarVisibilityUserID As Integer
    Private _calendarBackColour As Integer


    ''' <summary>
    ''' Getters in this class return by assigning to the property name, which Visual Basic treats as
    ''' the return value.
    ''' </summary>
    Public Property Title() As String
        Get
            Title = _title
        End Get
        Set(ByVal value As String)
            _title = value
        End Set
    End Property

    Public Property UserFirstName() As String
        Get
            UserFirstName = _userFirstName
        End Get
        Set(ByVal value As String)
            _userFirstName = value
        End Set
    End Property

    Public Property UserLastName() As String
        Get
            UserLastName = _userLastName
        End Get
        Set(ByVal value As String)
            _userLastName = value
        End Set
    End Property

    Public Property ShowCalendar() As Boolean
        Get
            ShowCalendar = _showCalendar
        End Get
        Set(ByVal value As Boolean)
            _showCalendar = value
        End Set
    End Property

    Public Property CalendarReadOnly() As Boolean
        Get
            CalendarReadOnly = _calendarReadOnly
        End Get
        Set(ByVal value As Boolean)
            _calendarReadOnly = value
        End Set
    End Property

    Public Property CalendarVisibilityPractitionerID() As Integer
        Get
            CalendarVisibilityPractitionerID = _calendarVisibilityPractitionerID
        End Get
        Set(ByVal value As Integer)
            _calendarVisibilityPractitionerID = value
        End Set
    End Property

    Public Property CalendarVisibilityUserID() As Integer
        Get
            CalendarVisibilityUserID = _calendarVisibilityUserID
        End Get
        Set(ByVal value As Integer)
            _calendarVisibilityUserID = value
        End Set
    End Property

    ''' <summary>
    ''' Read-only and recomputed on every read, so it follows later changes to the name properties.
    ''' For example, UserFirstName "Ann" and UserLastName "Lee" give "Ann Lee". If both are Nothing,
    ''' the &amp; operator treats them as empty strings and the result is a single space.
    ''' </summary>
    Public ReadOnly Property CalendarPractitionerFullName() As String
        Get
            Return UserFirstName & " " & UserLastName
        End Get
    End Property

    Public Property CalendarBackColour() As Integer
        Get
            CalendarBackColour = _calendarBackColour
        End Get
        Set(ByVal value As Integer)
            _calendarBackColour = value
        End Set
    End Property

End Class
End Namespace
