' Adapts AddressDataReader to the IAddressDataReader interface by holding one instance and
' forwarding each call to it unchanged. Each OpenBy method passes a single GUID key through and
' returns the inner object's IDataReader as is. Close is sent to that same instance rather than to
' a fresh one.
Imports vellaLix.MPBF

Namespace MPBF.SQLCE

Public Class myAddressDataReader
    Implements IAddressDataReader
    ''' <summary>
    ''' Created once in the constructor and never reassigned, so every Open and Close on this
    ''' wrapper reaches the same reader.
    ''' </summary>
    Private ADR As AddressDataReader

    Public Sub New()
        ADR = New AddressDataReader
    End Sub

    Public Sub Close() Implements IAddressDataReader.Close
        ADR.Close()
    End Sub

    Public Function Open() As IDataReader Implements IAddressDataReader.Open
        Return ADR.Open
    End Function

    Public Function OpenByAddressGUID(ByVal addressGUID As System.Guid) As IDataReader Implements IAddressDataReader.OpenByAddressGUID
        Return ADR.OpenByAddressGUID(addressGUID)
    End Function

    Public Function OpenByAddressTypeGUID(ByVal addressTypeGUID As System.Guid) As IDataReader Implements IAddressDataReader.OpenByAddressTypeGUID
        Return ADR.OpenByAddressTypeGUID(addressTypeGUID)
    End Function

    Public Function OpenByClientGUID(ByVal clientGUID As System.Guid) As IDataReader Implements IAddressDataReader.OpenByClientGUID
        Return ADR.OpenByClientGUID(clientGUID)
    End Function

    Public Function OpenByPostcodeGUID(ByVal postcodeGUID As System.Guid) As IDataReader Implements IAddressDataReader.OpenByPostcodeGUID
        Return ADR.OpenByPostcodeGUID(postcodeGUID)
    End Function
End Class

End Namespace
