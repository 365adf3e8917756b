' Hands out a new SQL-backed reader or adapter for each accessor of MPBF.IDataReaderFactory, so
' callers work through the interfaces and never construct the SQL classes themselves. The factory
' keeps no state: every call builds a fresh instance, so two calls for the same interface give two
' independent objects, and each must be closed or disposed by whoever asked for it. Several reader
' accessors return the my* wrappers defined alongside, each of which forwards to one inner reader.
Option Explicit On 

Namespace MPBF.SQL
Public Class SimpleDataReaderFactory
    Implements MPBF.IDataReaderFactory

    ' Added for password processes 30th June 2013
    Public Function GetdpUserPasswordDataReader() As IdpUserPasswordDataReader Implements IDataReaderFactory.GetdpUserPasswordDataReader
        Return New mydpUserPasswordDataReader
    End Function

    Public Function GetAddressDataReader() As IAddressDataReader Implements IDataReaderFactory.GetAddressDataReader
        Return New myAddressDataReader
    End Function

    Public Function GetCalendarVisibilityDataReader() As ICalendarVisibilityDataReader Implements IDataReaderFactory.GetCalendarVisibilityDataReader
        Return New myCalendarVisibilityDataReader
    End Function

    Public Function GetClientDetailsDataReader() As IClientDetailsDataReader Implements IDataReaderFactory.GetClientDetailsDataReader
        ' The returned class is named as an adapter but is handed out as an
        ' IClientDetailsDataReader, so callers can reach only that interface's members.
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

    Public Function GetvwAvailableCalendarsDataReader() As IvwAvailableCalendarsDataReader Implements IDataReaderFactory.GetvwAvailableCalendarsDataReader
        ' Unlike the wrapped readers, this returns vwAvailableCalendarsDataReader itself, which
        ' builds its SQL on each call and implements IDisposable.
        Return New vwAvailableCalendarsDataReader
    End Function
    Public Function GetAppointmentsDataReader() As IAppointmentsDataReader Implements IDataReaderFactory.GetAppointmentsDataReader
        Return New myAppointmentsDataReader
    End Function

    Public Function GetAppointmentsDataAdapter1() As IAppointmentsDataAdapter1 Implements IDataReaderFactory.GetAppointmentsDataAdapter1
        Return New AppointmentsDataAdapter
    End Function
    ' Added for Invoice processes 20th August 2013
    ' Added for Invoice processes 8th October 2013
    Public Function GetInvoicesDataAdapter1() As IGeneralLedgerDataAdapter1 Implements IDataReaderFactory.GetInvoicesDataAdapter1
        ' Invoice callers receive the general-ledger adapter, typed as IGeneralLedgerDataAdapter1.
        Return New GeneralLedgerDataAdapter
    End Function
    ' Added for Invoice processes 29th September 2013
    Public Function GetdpConsultationItemsDataReader() As IdpConsultationItemsDataReader Implements IDataReaderFactory.GetdpConsultationItemsDataReader
        Return New vellaLix.MPBF.SQL.mydpConsultationItemsDataReader
    End Function

    Public Function GetInvoiceDetailsDataAdapter1() As IInvoiceDetailsDataAdapter1 Implements IDataReaderFactory.GetInvoiceDetailsDataAdapter1
        Return New InvoiceDetailsDataAdapter
    End Function

    Public Function GetdpClientExportDataAdapter1() As IdpClientExportDataAdapter1 Implements IDataReaderFactory.GetdpClientExportDataAdapter1
        Return New dpClientExportDataAdapter
    End Function

End Class
End Namespace
