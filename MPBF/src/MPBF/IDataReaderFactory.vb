' A second factory, separate from IDataAdapterFactory, that hands out reader contracts plus
' extended adapter contracts whose names end in 1. Callers that need those extensions must hold
' this factory as well as the adapter factory.
Namespace MPBF
    Public Interface IDataReaderFactory
        Function GetdpClientExportDataAdapter1() As IdpClientExportDataAdapter1
        Function GetdpUserPasswordDataReader() As IdpUserPasswordDataReader
        Function GetAddressDataReader() As IAddressDataReader
        Function GetCalendarVisibilityDataReader() As ICalendarVisibilityDataReader
        Function GetClientDetailsDataReader() As IClientDetailsDataReader
        Function GetPostcodeDataReader() As IPostcodeDataReader
        Function GetClientDataReader() As IClientDataReader
        Function GetdpPractitionerListDataReader() As IdpPractitionerListDataReader
        Function GetvwAvailableCalendarsDataReader() As IvwAvailableCalendarsDataReader
        Function GetInvoiceDetailsDataAdapter1() As IInvoiceDetailsDataAdapter1
        Function GetAppointmentsDataReader() As IAppointmentsDataReader
        Function GetAppointmentsDataAdapter1() As IAppointmentsDataAdapter1
        ''' <summary>
        ''' The returned type is IGeneralLedgerDataAdapter1, the general-ledger extension that adds
        ''' a DataRow-based Fill and invoice settings.
        ''' </summary>
        Function GetInvoicesDataAdapter1() As IGeneralLedgerDataAdapter1

        Function GetdpConsultationItemsDataReader() As IdpConsultationItemsDataReader
    End Interface
End Namespace
