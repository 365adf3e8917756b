' Routes every request for a data reader or data adapter through one shared IDataReaderFactory
' held in a static field, so callers ask this class and never a concrete implementation. Provider
' must be set before any Get method runs. Each Get method then forwards to the matching method of
' that provider and returns its result unchanged.
Namespace MPBF
Public Class DataReaderFactory


    ''' <summary>
    ''' One instance serves the whole application domain, so replacing it through Provider changes
    ''' what every later Get call returns.
    ''' </summary>
    Private Shared drFactory As IDataReaderFactory

    Public Shared Property Provider() As IDataReaderFactory
        Get
            Return drFactory
        End Get
        Set(ByVal value As IDataReaderFactory)
            drFactory = value
        End Set
    End Property


    ''' <summary>
    ''' While drFactory is Nothing, this and every other Get method throws NullReferenceException
    ''' rather than returning Nothing.
    ''' </summary>
    Public Shared Function GetdpUserPasswordDataReader() As IdpUserPasswordDataReader
        Return drFactory.GetdpUserPasswordDataReader()
    End Function

    Public Shared Function GetdpConsultationItemsDataReader() As IdpConsultationItemsDataReader
        Return drFactory.GetdpConsultationItemsDataReader()
    End Function

    Public Shared Function GetAddressDataReader() As IAddressDataReader
        Return drFactory.GetAddressDataReader()
    End Function

    Public Shared Function GetAppointmentsDataReader() As IAppointmentsDataReader
        Return drFactory.GetAppointmentsDataReader()
    End Function

    Public Shared Function GetCalendarVisibilityDataReader() As ICalendarVisibilityDataReader
        Return drFactory.GetCalendarVisibilityDataReader()
    End Function

    Public Shared Function GetClientDetailsDataReader() As IClientDetailsDataReader
        Return drFactory.GetClientDetailsDataReader()
    End Function

    Public Shared Function GetPostcodeDataReader() As IPostcodeDataReader
        Return drFactory.GetPostcodeDataReader()
    End Function

    Public Shared Function GetClientDataReader() As IClientDataReader
        Return drFactory.GetClientDataReader()
    End Function

    Public Shared Function GetdpPractitionerListDataReader() As IdpPractitionerListDataReader
        Return drFactory.GetdpPractitionerListDataReader()
    End Function

    Public Shared Function GetvwAvailableCalendarsDataReader() As IvwAvailableCalendarsDataReader
        Return drFactory.GetvwAvailableCalendarsDataReader()
    End Function

    ''' <summary>
    ''' The four adapter methods drop the trailing 1 of the interface methods they call, so
    ''' GetInvoicesDataAdapter reaches GetInvoicesDataAdapter1 and hands back an
    ''' IGeneralLedgerDataAdapter1.
    ''' </summary>
    Public Shared Function GetAppointmentsDataAdapter() As IAppointmentsDataAdapter1
        Return drFactory.GetAppointmentsDataAdapter1()
    End Function

    Public Shared Function GetInvoicesDataAdapter() As IGeneralLedgerDataAdapter1
        Return drFactory.GetInvoicesDataAdapter1()
    End Function

    Public Shared Function GetInvoiceDetailsDataAdapter() As IInvoiceDetailsDataAdapter1
        Return drFactory.GetInvoiceDetailsDataAdapter1()
    End Function

    Public Shared Function GetdpClientExportDataAdapter() As IdpClientExportDataAdapter1
        Return drFactory.GetdpClientExportDataAdapter1()
    End Function


End Class
End Namespace
