' Maps each data-access interface of the IDataReaderFactory contract to the SQL Server Compact
' class that serves it. Every method builds a new object on each call and keeps no reference to
' it. Two calls therefore never share an instance, and the caller holds the only reference to what
' it gets back.
Option Strict On
Imports vellaLix.MPBF

Namespace MPBF.SQLCE

Public Class SimpleDataReaderFactory
    Implements IDataReaderFactory

    ''' <summary>
    ''' Callers see only the interface type, so the concrete class chosen here can change without
    ''' changing the return type they depend on.
    ''' </summary>
    Public Function GetdpUserPasswordDataReader() As IdpUserPasswordDataReader Implements IDataReaderFactory.GetdpUserPasswordDataReader
        Return New mydpUserPasswordDataReader
    End Function

    Public Function GetAddressDataReader() As IAddressDataReader Implements IDataReaderFactory.GetAddressDataReader
        Return New myAddressDataReader
    End Function

    Public Function GetCalendarVisibilityDataReader() As ICalendarVisibilityDataReader Implements IDataReaderFactory.GetCalendarVisibilityDataReader
        Return New myCalendarVisibilityDataReader
    End Function

    ''' <summary>
    ''' Returns myClientDetailsDataAdapter, which despite the Adapter in its name implements
    ''' IClientDetailsDataReader and forwards to ClientDetailsDataReader.
    ''' </summary>
    Public Function GetClientDetailsDataReader() As IClientDetailsDataReader Implements IDataReaderFactory.GetClientDetailsDataReader
        Return New myClientDetailsDataAdapter
    End Function

    Public Function GetPostcodeDataReader() As IPostcodeDataReader Implements IDataReaderFactory.GetPostcodeDataReader
        Return New myPostcodeDataReader
    End Function

    Public Function GetClientDataReader() As IClientDataReader Implements IDataReaderFactory.GetClientDataReader
        Return New myClientDataReader
    End Function

    Public Function GetdpPractitionerListDataReader() As IdpPractitionerListDataReader Implements IDataReaderFactory.GetdpPractitionerListDataReader
        Return New mydpPractitionerListDataReader
    End Function

    ''' <summary>
    ''' Unlike the my-prefixed classes, vwAvailableCalendarsDataReader builds its own SQL,
    ''' connection and command instead of forwarding to an inner reader.
    ''' </summary>
    Public Function GetvwAvailableCalendarsDataReader() As IvwAvailableCalendarsDataReader Implements IDataReaderFactory.GetvwAvailableCalendarsDataReader
        Return New vwAvailableCalendarsDataReader
    End Function

    Public Function GetAppointmentsDataReader() As IAppointmentsDataReader Implements IDataReaderFactory.GetAppointmentsDataReader
        Return New myAppointmentsDataReader
    End Function

    Public Function GetAppointmentsDataAdapter1() As IAppointmentsDataAdapter1 Implements IDataReaderFactory.GetAppointmentsDataAdapter1
        Return New AppointmentsDataAdapter
    End Function

    ''' <summary>
    ''' The method name says Invoices, but the object returned is a GeneralLedgerDataAdapter, typed
    ''' as IGeneralLedgerDataAdapter1.
    ''' </summary>
    Public Function GetInvoicesDataAdapter1() As IGeneralLedgerDataAdapter1 Implements IDataReaderFactory.GetInvoicesDataAdapter1
        Return New GeneralLedgerDataAdapter
    End Function

    Public Function GetdpConsultationItemsDataReader() As IdpConsultationItemsDataReader Implements IDataReaderFactory.GetdpConsultationItemsDataReader
        Return New mydpConsultationItemsDataReader
    End Function

    Public Function GetInvoiceDetailsDataAdapter1() As IInvoiceDetailsDataAdapter1 Implements IDataReaderFactory.GetInvoiceDetailsDataAdapter1
        Return New InvoiceDetailsDataAdapter
    End Function


    ''' <summary>
    ''' Like the other members, a new dpClientExportDataAdapter is constructed on every call.
    ''' </summary>
    Public Function GetdpClientExportDataAdapter1() As IdpClientExportDataAdapter1 Implements IDataReaderFactory.GetdpClientExportDataAdapter1
        Return New dpClientExportDataAdapter
    End Function

End Class

End Namespace
