' Stand-in for the Deklarit runtime: the date helpers the adapters call. DToC and TToC write dates as
' ISO text in the form the database stores them in, so that text comparisons in the SQL hold.
Imports System.Globalization

Namespace Deklarit.Utils

    Public NotInheritable Class DateTimeUtil
        Private Sub New()
        End Sub

        Public Shared Function YMDToD(ByVal year As Integer, ByVal month As Integer, ByVal day As Integer) As Date
            Return New Date(year, month, day)
        End Function

        Public Shared Function ResetTime(ByVal value As Date) As Date
            Return value.Date
        End Function

        Public Shared Function ResetTimeObject(ByVal value As Object) As Object
            If TypeOf value Is Date Then Return DirectCast(value, Date).Date
            Return value
        End Function

        Public Shared Function ResetMilliseconds(ByVal value As Date) As Date
            Return value.AddTicks(-(value.Ticks Mod TimeSpan.TicksPerSecond))
        End Function

        Public Shared Function ResetMillisecondsObject(ByVal value As Object) As Object
            If TypeOf value Is Date Then Return ResetMilliseconds(DirectCast(value, Date))
            Return value
        End Function

        ''' <summary>Whether two values are the same moment to the second; two nulls are equal.</summary>
        Public Shared Function ObjectDateTimeEquals(ByVal left As Object, ByVal right As Object) As Boolean
            Return ObjectEquals(ResetMillisecondsObject(left), ResetMillisecondsObject(right))
        End Function

        ''' <summary>Whether two values are the same day; two nulls are equal.</summary>
        Public Shared Function ObjectDateEquals(ByVal left As Object, ByVal right As Object) As Boolean
            Return ObjectEquals(ResetTimeObject(left), ResetTimeObject(right))
        End Function

        Private Shared Function ObjectEquals(ByVal left As Object, ByVal right As Object) As Boolean
            Dim leftNull As Boolean = left Is Nothing OrElse Convert.IsDBNull(left)
            Dim rightNull As Boolean = right Is Nothing OrElse Convert.IsDBNull(right)
            If leftNull OrElse rightNull Then Return leftNull AndAlso rightNull
            Return left.Equals(right)
        End Function

        ''' <summary>Whole years from the birth date to the given date.</summary>
        Public Shared Function Age(ByVal birthDate As Date, ByVal onDate As Date) As Integer
            Dim years As Integer = onDate.Year - birthDate.Year
            If onDate.Month < birthDate.Month OrElse (onDate.Month = birthDate.Month AndAlso onDate.Day < birthDate.Day) Then years -= 1
            Return years
        End Function

        Public Shared Function Age(ByVal birthDate As Date) As Integer
            Return Age(birthDate, Date.Today)
        End Function

        ''' <summary>The day as text, at midnight (yyyy-MM-dd 00:00:00), as a stored date reads.</summary>
        Public Shared Function DToC(ByVal value As Date, ByVal format As Integer) As String
            Return value.Date.ToString("yyyy-MM-dd HH:mm:ss", CultureInfo.InvariantCulture)
        End Function

        ''' <summary>The date and time as text (yyyy-MM-dd HH:mm:ss).</summary>
        Public Shared Function TToC(ByVal value As Date, ByVal dateDigits As Integer, ByVal timeDigits As Integer) As String
            Return value.ToString("yyyy-MM-dd HH:mm:ss", CultureInfo.InvariantCulture)
        End Function

        Public Shared Function TToC(ByVal value As Date, ByVal dateDigits As Integer, ByVal timeDigits As Integer, ByVal dateFormat As Integer, ByVal timeFormat As Integer) As String
            Return TToC(value, dateDigits, timeDigits)
        End Function
    End Class

End Namespace
