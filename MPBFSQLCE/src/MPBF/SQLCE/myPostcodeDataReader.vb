' Wraps one PostcodeDataReader, made in the constructor, behind IPostcodeDataReader. Open,
' OpenByPostcodeGUID and Close are each passed straight to that instance, and its results are
' returned unchanged.
Imports vellaLix.MPBF

Namespace MPBF.SQLCE

Public Class myPostcodeDataReader
    Implements IPostcodeDataReader
    Private PDR As PostcodeDataReader

    Public Sub New()
        PDR = New PostcodeDataReader
    End Sub

    Public Sub Close() Implements IPostcodeDataReader.Close
        PDR.Close()
    End Sub

    Public Function Open() As IDataReader Implements IPostcodeDataReader.Open
        Return PDR.Open
    End Function

    Public Function OpenByPostcodeGUID(ByVal postcodeGUID As System.Guid) As IDataReader Implements IPostcodeDataReader.OpenByPostcodeGUID
        Return PDR.OpenByPostcodeGUID(postcodeGUID)
    End Function
End Class

End Namespace
