' Wraps one dpConsultationItemsDataReader behind IdpConsultationItemsDataReader, forwarding Open,
' Close and the Filter and Order properties to it.
Option Explicit On 

Namespace MPBF.SQL
Public Class mydpConsultationItemsDataReader
    Implements MPBF.IdpConsultationItemsDataReader

    Private CIDR As New MPBF.SQL.dpConsultationItemsDataReader

    Public Sub Close() Implements MPBF.IdpConsultationItemsDataReader.Close
        CIDR.Close()
    End Sub

    ''' <summary>
    ''' Filter and Order keep no value in the wrapper; get and set go straight to the inner reader,
    ''' so a read returns exactly what that reader holds, and the wrapper never alters the filter
    ''' string or the order list.
    ''' </summary>
    Public Property Filter() As String Implements MPBF.IdpConsultationItemsDataReader.Filter
        Get
            Return CIDR.Filter
        End Get
        Set(ByVal Value As String)
            CIDR.Filter = Value
        End Set
    End Property

    Public Function Open() As System.Data.IDataReader Implements MPBF.IdpConsultationItemsDataReader.Open
        Return CIDR.Open()
    End Function

    Public Property Order() As System.Collections.ArrayList Implements MPBF.IdpConsultationItemsDataReader.Order
        Get
            Return CIDR.Order
        End Get
        Set(ByVal Value As System.Collections.ArrayList)
            CIDR.Order = Value
        End Set
    End Property

End Class
End Namespace
