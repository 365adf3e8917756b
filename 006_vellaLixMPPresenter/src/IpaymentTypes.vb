Public Interface IpaymentTypes
    ''' <summary>
    ''' Has a getter, so the presenter can read the dataset back from the view.
    ''' </summary>
    Property paymentTypesList As MPBF.PaymentTypesDataSet

End Interface
