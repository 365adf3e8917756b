' Declares reader access to addresses: each Open variant returns an IDataReader over all rows or
' one Guid filter, and Close takes no argument, separate from the Close each returned IDataReader
' already has.
Namespace MPBF

    Public Interface IAddressDataReader
        Function Open() As IDataReader
        Function OpenByAddressGUID(ByVal addressGUID As Guid) As IDataReader
        Function OpenByClientGUID(ByVal clientGUID As Guid) As IDataReader
        Function OpenByPostcodeGUID(ByVal postcodeGUID As Guid) As IDataReader
        Function OpenByAddressTypeGUID(ByVal addressTypeGUID As Guid) As IDataReader
        Sub Close()
    End Interface

End Namespace
