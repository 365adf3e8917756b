' Stand-in for the Deklarit runtime: the string helpers the adapters call. Stored text is compared
' without its trailing blanks, the way fixed-length text columns hand it back.
Imports System.Globalization
Imports System.Text.RegularExpressions

Namespace Deklarit.Utils

    Public NotInheritable Class StringUtil
        Private Sub New()
        End Sub

        Public Shared Function RTrim(ByVal value As String) As String
            If value Is Nothing Then Return ""
            Return value.TrimEnd(" "c)
        End Function

        ''' <summary>The value without trailing blanks when it is text; any other value as it is.</summary>
        Public Shared Function ObjectStringRightTrim(ByVal value As Object) As Object
            If TypeOf value Is String Then Return RTrim(DirectCast(value, String))
            Return value
        End Function

        ''' <summary>Whether two values are equal as text, trailing blanks aside; two nulls are equal.</summary>
        Public Shared Function ObjectStringEquals(ByVal left As Object, ByVal right As Object) As Boolean
            Dim leftNull As Boolean = left Is Nothing OrElse Convert.IsDBNull(left)
            Dim rightNull As Boolean = right Is Nothing OrElse Convert.IsDBNull(right)
            If leftNull OrElse rightNull Then Return leftNull AndAlso rightNull
            Return String.Equals(RTrim(Convert.ToString(left, CultureInfo.InvariantCulture)), RTrim(Convert.ToString(right, CultureInfo.InvariantCulture)), StringComparison.Ordinal)
        End Function

        ''' <summary>The number with the given decimals, right-aligned in a field of the given length.</summary>
        Public Shared Function Str(ByVal number As Decimal, ByVal length As Integer, ByVal decimals As Integer) As String
            Return Math.Round(number, decimals).ToString("F" & decimals.ToString(CultureInfo.InvariantCulture), CultureInfo.InvariantCulture).PadLeft(length)
        End Function

        Public Shared Function PadRight(ByVal value As String, ByVal length As Integer, ByVal pad As String) As String
            If value Is Nothing Then value = ""
            If String.IsNullOrEmpty(pad) Then pad = " "
            Return value.PadRight(length, pad(0))
        End Function

        Public Shared Function StringReplace(ByVal value As String, ByVal oldValue As String, ByVal newValue As String) As String
            If String.IsNullOrEmpty(value) OrElse String.IsNullOrEmpty(oldValue) Then Return value
            Return value.Replace(oldValue, newValue)
        End Function

        Public Shared Function RegExMatch(ByVal value As String, ByVal pattern As String) As Boolean
            Return Regex.IsMatch(If(value, ""), pattern)
        End Function
    End Class

End Namespace
