' Presents a dpPractitionerListDataReader through IdpPractitionerListDataReader, with one inner
' instance per wrapper receiving Open, Close and the Order property unchanged.
Option Explicit On 

Namespace MPBF.SQL
Public Class mydpPractitionerListDataReader
    Implements MPBF.IdpPractitionerListDataReader

    Private PLDR As New MPBF.SQL.dpPractitionerListDataReader

    Public Sub Close() Implements MPBF.IdpPractitionerListDataReader.Close
        PLDR.Close()
    End Sub

    ''' <summary>
    ''' The enabledUsersOnly flag is passed through untouched; any selection by it happens in the
    ''' inner reader.
    ''' </summary>
    Public Function Open(ByVal enabledUsersOnly As Boolean) As System.Data.IDataReader Implements MPBF.IdpPractitionerListDataReader.Open
        Return PLDR.Open(enabledUsersOnly)
    End Function

    Public Property Order() As System.Collections.ArrayList Implements MPBF.IdpPractitionerListDataReader.Order
        Get
            Return PLDR.Order
        End Get
        Set(ByVal Value As System.Collections.ArrayList)
            PLDR.Order = Value
        End Set
    End Property

End Class
End Namespace
