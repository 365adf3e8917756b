' Declares the lookup lists and the address row a new-address screen edits for one client.
Imports vellaLix.MPBF
Public Interface IAddressNew

    Property AddressTypeList() As AddressTypeDataSet
    Property PostcodeList() As PostcodeDataSet
    Property StateList() As StateRegionDataSet
    Property Address() As ClientDetailsDataSet.AddressRow
    Property ClientGUID() As Guid

End Interface
