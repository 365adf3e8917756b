' Picks an IDataReaderFactory implementation at run time from a type name and forwards every
' interface call to it. Construction loads the named type, creates it through its parameterless
' constructor and keeps it in one private field. Each method then delegates to that instance with
' no caching or checks of its own. Because the class implements IDataReaderFactory itself, it can
' be assigned to DataReaderFactory.Provider, so a type name decides which backend the shared
' factory uses.
Namespace MPBF
Public Class DynamicDataReaderFactory
    Implements IDataReaderFactory

    ''' <summary>
    ''' Every forwarding method reads this field at call time, so a swap through IdatareaderFactory
    ''' takes effect on the next call.
    ''' </summary>
    Dim datareaderFactory As IDataReaderFactory


    ''' <summary>
    ''' typeName must be a name Type.GetType can resolve, such as an assembly-qualified name for a
    ''' type in another assembly. Because throwOnError is True, an unresolvable name throws instead
    ''' of giving Nothing. A type with no public parameterless constructor fails in CreateInstance,
    ''' and one that does not implement IDataReaderFactory makes CType throw InvalidCastException.
    ''' </summary>
    Public Sub New(ByVal typeName As String)
        datareaderFactory = CType(Activator.CreateInstance(Type.GetType(typeName, True)), IDataReaderFactory)
    End Sub

    ''' <summary>
    ''' Setting Nothing here makes every later forwarding call throw NullReferenceException.
    ''' </summary>
    Public Property IdatareaderFactory() As IDataReaderFactory
        Get
            Return datareaderFactory
        End Get
        Set(ByVal value As IDataReaderFactory)
            datareaderFactory = value
        End Set
    End Property



    Public Function GetdpUserPasswordDataReader() As IdpUserPasswordDataReader Implements IDataReaderFactory.GetdpUserPasswordDataReader
        Return datareaderFactory.GetdpUserPasswordDataReader()
    End Function

    Public Function GetAddressDataReader() As IAddressDataReader Implements IDataReaderFactory.GetAddressDataReader
        Return datareaderFactory.GetAddressDataReader()
    End Function

    Public Function GetAppointmentsDataReader() As IAppointmentsDataReader Implements IDataReaderFactory.GetAppointmentsDataReader
        Return datareaderFactory.GetAppointmentsDataReader()
    End Function

    Public Function GetCalendarVisibilityDataReader() As ICalendarVisibilityDataReader Implements IDataReaderFactory.GetCalendarVisibilityDataReader
        Return datareaderFactory.GetCalendarVisibilityDataReader()
    End Function

    Public Function GetClientDetailsDataReader() As IClientDetailsDataReader Implements IDataReaderFactory.GetClientDetailsDataReader
        Return datareaderFactory.GetClientDetailsDataReader()
    End Function

    Public Function GetPostcodeDataReader() As IPostcodeDataReader Implements IDataReaderFactory.GetPostcodeDataReader
        Return datareaderFactory.GetPostcodeDataReader()
    End Function

    Public Function GetClientDataReader() As IClientDataReader Implements IDataReaderFactory.GetClientDataReader
        Return datareaderFactory.GetClientDataReader()
    End Function

    Public Function GetdpPractitionerListDataReader() As IdpPractitionerListDataReader Implements IDataReaderFactory.GetdpPractitionerListDataReader
        Return datareaderFactory.GetdpPractitionerListDataReader()
    End Function

    Public Function GetvwAvailableCalendarsDataReader() As IvwAvailableCalendarsDataReader Implements IDataReaderFactory.GetvwAvailableCalendarsDataReader
        Return datareaderFactory.GetvwAvailableCalendarsDataReader()
    End Function

    ''' <summary>
    ''' Forwarded under the interface's own name, while DataReaderFactory exposes it as
    ''' GetAppointmentsDataAdapter without the trailing 1.
    ''' </summary>
    Public Function GetAppointmentsDataAdapter1() As IAppointmentsDataAdapter1 Implements IDataReaderFactory.GetAppointmentsDataAdapter1
        Return datareaderFactory.GetAppointmentsDataAdapter1()
    End Function

    Public Function GetInvoicesDataAdapter1() As IGeneralLedgerDataAdapter1 Implements IDataReaderFactory.GetInvoicesDataAdapter1
        Return datareaderFactory.GetInvoicesDataAdapter1()
    End Function

    Public Function GetdpConsultationItemsDataReader() As IdpConsultationItemsDataReader Implements IDataReaderFactory.GetdpConsultationItemsDataReader
        Return datareaderFactory.GetdpConsultationItemsDataReader()
    End Function

    Public Function GetInvoiceDetailsDataAdapter1() As IInvoiceDetailsDataAdapter1 Implements IDataReaderFactory.GetInvoiceDetailsDataAdapter1
        Return datareaderFactory.GetInvoiceDetailsDataAdapter1()
    End Function

    Public Function GetdpClientExportDataAdapter1() As IdpClientExportDataAdapter1 Implements IDataReaderFactory.GetdpClientExportDataAdapter1
        Return datareaderFactory.GetdpClientExportDataAdapter1()
    End Function
End Class
End Namespace
