' Declares address data access with three foreign-key filters: client, address type and postcode.
' Each filter comes as a count, a paged fill and a full fill, and a single address can be looked
' up by its own Guid. There is no Transaction property and no IDataAdapter base, so through this
' interface alone an address load cannot be tied to a caller's IDbTransaction.
Namespace MPBF

    Public Interface IAddressDataAdapter
        Function Update(ByVal dataSet As DataSet) As Integer
        Function GetRecordCount() As Integer
        Function FillPage(ByVal dataSet As AddressDataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer
        Function Fill(ByVal dataSet As DataSet) As Integer
        ''' <summary>
        ''' Each filter here is a trio sharing one Guid argument; the count takes no dataset, so it
        ''' can run before any AddressDataSet exists.
        ''' </summary>
        Function GetRecordCountByClientGUID(ByVal clientGUID As Guid) As Integer
        Function FillPageByClientGUID(ByVal dataSet As AddressDataSet, ByVal clientGUID As Guid, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer
        Function FillByClientGUID(ByVal dataSet As AddressDataSet, ByVal clientGUID As Guid) As Integer
        Function GetRecordCountByAddressTypeGUID(ByVal addressTypeGUID As Guid) As Integer
        Function FillPageByAddressTypeGUID(ByVal dataSet As AddressDataSet, ByVal addressTypeGUID As Guid, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer
        Function FillByAddressTypeGUID(ByVal dataSet As AddressDataSet, ByVal addressTypeGUID As Guid) As Integer
        Function GetRecordCountByPostcodeGUID(ByVal postcodeGUID As Guid) As Integer
        Function FillPageByPostcodeGUID(ByVal dataSet As AddressDataSet, ByVal postcodeGUID As Guid, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer
        Function FillByPostcodeGUID(ByVal dataSet As AddressDataSet, ByVal postcodeGUID As Guid) As Integer
        ''' <summary>
        ''' A Boolean form with the same arguments as Fill(dataSet, addressGUID) needs its own name,
        ''' since VB overloads cannot differ by return type alone.
        ''' </summary>
        Function FillByAddressGUID(ByVal dataSet As AddressDataSet, ByVal addressGUID As Guid) As Boolean
        Function Fill(ByVal dataSet As AddressDataSet) As Integer
        Function Fill(ByVal dataSet As AddressDataSet, ByVal addressGUID As Guid) As Integer
    End Interface

End Namespace
