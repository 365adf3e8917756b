' Lets code written against the IAddressDataReader interface read address rows through the SQL
' AddressDataReader. Every member only forwards its call and adds no logic of its own.
Option Explicit On 

Namespace MPBF.SQL
''' <summary>
''' Passes each call to one AddressDataReader that lives as long as this wrapper. Close closes that
''' reader, whichever Open variant produced it.
''' </summary>
Public Class myAddressDataReader
    Implements vellaLix.MPBF.IAddressDataReader

    ''' <summary>
    ''' Created once with the wrapper and never reassigned here, so every lookup and Close reach the
    ''' same object.
    ''' </summary>
    Private ADR As New vellaLix.MPBF.SQL.AddressDataReader

    Public Sub Close() Implements MPBF.IAddressDataReader.Close

        ADR.Close()

    End Sub

    Public Function Open() As System.Data.IDataReader Implements MPBF.IAddressDataReader.Open
        ' The IDataReader comes straight from the wrapped reader, with no key or filter added.
        Return ADR.Open()
    End Function

    ''' <summary>
    ''' Each Guid lookup passes its key unchanged and returns the wrapped reader's result as it is.
    ''' </summary>
    Public Function OpenByAddressGUID(ByVal addressGUID As System.Guid) As System.Data.IDataReader Implements MPBF.IAddressDataReader.OpenByAddressGUID
        Return ADR.OpenByAddressGUID(addressGUID)
    End Function

    Public Function OpenByAddressTypeGUID(ByVal addressTypeGUID As System.Guid) As System.Data.IDataReader Implements MPBF.IAddressDataReader.OpenByAddressTypeGUID
        Return ADR.OpenByAddressTypeGUID(addressTypeGUID)
    End Function

    Public Function OpenByClientGUID(ByVal clientGUID As System.Guid) As System.Data.IDataReader Implements MPBF.IAddressDataReader.OpenByClientGUID
        Return ADR.OpenByClientGUID(clientGUID)
    End Function

    Public Function OpenByPostcodeGUID(ByVal postcodeGUID As System.Guid) As System.Data.IDataReader Implements MPBF.IAddressDataReader.OpenByPostcodeGUID
        Return ADR.OpenByPostcodeGUID(postcodeGUID)
    End Function

End Class
End Namespace
