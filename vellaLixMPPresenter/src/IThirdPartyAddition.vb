''' <summary>
''' Postcode and payment type lists can only be assigned; client details and the client key are
''' read-write.
''' </summary>
Public Interface IThirdPartyAddition
    WriteOnly Property PostcodeList As MPBF.PostcodeDataSet
    WriteOnly Property PaymentTypeList As MPBF.PaymentTypesDataSet
    Property ClientDetails As MPBF.ClientDetailsDataSet

    Property ClientGUID As Guid

End Interface
