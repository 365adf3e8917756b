' Forwards Open, OpenByPostcodeGUID and Close to a single PostcodeDataReader held for the
' wrapper's lifetime, so callers reach it only through IPostcodeDataReader and close the same
' reader they opened.
Option Explicit On 

Namespace MPBF.SQL
Public Class myPostcodeDataReader
    Implements vellaLix.MPBF.IPostcodeDataReader

    Private PDR As New vellaLix.MPBF.SQL.PostcodeDataReader

    Public Sub Close() Implements MPBF.IPostcodeDataReader.Close
        PDR.Close()
    End Sub

    Public Function Open() As System.Data.IDataReader Implements MPBF.IPostcodeDataReader.Open
        Return PDR.Open()
    End Function

    Public Function OpenByPostcodeGUID(ByVal postcodeGUID As System.Guid) As System.Data.IDataReader Implements MPBF.IPostcodeDataReader.OpenByPostcodeGUID
        Return PDR.OpenByPostcodeGUID(postcodeGUID)
    End Function

End Class
End Namespace
