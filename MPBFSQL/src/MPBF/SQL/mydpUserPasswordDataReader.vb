' Forwards the user password reader's Open, Close, Filter and Order to one inner
' dpUserPasswordDataReader, making it available as IdpUserPasswordDataReader.
Option Explicit On 

Namespace MPBF.SQL
Public Class mydpUserPasswordDataReader
    Implements MPBF.IdpUserPasswordDataReader

    Private UPDR As New MPBF.SQL.dpUserPasswordDataReader
    
    Public Sub Close() Implements MPBF.IdpUserPasswordDataReader.Close
        UPDR.Close()
    End Sub
    
    ''' <summary>
    ''' Filter is stored only on the inner reader; this property reads and writes it there without
    ''' change.
    ''' </summary>
    Public Property Filter() As String Implements MPBF.IdpUserPasswordDataReader.Filter
        Get
            Return UPDR.Filter
        End Get
        Set(ByVal Value As String)
            UPDR.Filter = Value
        End Set
    End Property
    
    ''' <summary>
    ''' The user ID goes through unchecked, so a zero or negative ID reaches the inner reader as it
    ''' is.
    ''' </summary>
    Public Function Open(ByVal userID As Integer) As System.Data.IDataReader Implements MPBF.IdpUserPasswordDataReader.Open
        Return UPDR.Open(userID)
    End Function
    
    Public Property Order() As System.Collections.ArrayList Implements MPBF.IdpUserPasswordDataReader.Order
        Get
            Return UPDR.Order
        End Get
        Set(ByVal Value As System.Collections.ArrayList)
            UPDR.Order = Value
        End Set
    End Property

End Class
End Namespace
