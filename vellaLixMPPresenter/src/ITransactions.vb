''' <summary>
''' Holds a transaction data set and a date range kept as strings; client, payment method, location
''' and practitioner lists can only be assigned.
''' </summary>
Public Interface ITransactions

    Property TransactionList As DataSet

    WriteOnly Property ClientList As MPBF.dpClientListDataSet
    WriteOnly Property PaymentMethodList As MPBF.PaymentTypesDataSet
    WriteOnly Property LocationList As MPBF.LocationsDataSet
    WriteOnly Property PractitionerList As MPBF.dpPractitionerListDataSet

    Property FromDate As String
    Property ToDate As String


End Interface
