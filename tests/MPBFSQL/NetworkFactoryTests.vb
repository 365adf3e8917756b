Imports Xunit
Imports vellaLix.MPBF

' The network version's data layer (003, MPBFSQL): its factories as the program loads them by name.
Public Class NetworkFactoryTests

    <Fact>
    Public Sub ReaderFactoryHandsOutTheSqlServerReaders()
        Dim factory As New DynamicDataReaderFactory("vellaLix.MPBF.SQL.SimpleDataReaderFactory, MPBFSQL")
        Dim handedOut As Object() = {factory.GetdpUserPasswordDataReader(), factory.GetAddressDataReader(), factory.GetCalendarVisibilityDataReader(),
            factory.GetClientDetailsDataReader(), factory.GetPostcodeDataReader(), factory.GetClientDataReader(), factory.GetdpPractitionerListDataReader(),
            factory.GetvwAvailableCalendarsDataReader(), factory.GetAppointmentsDataReader(), factory.GetAppointmentsDataAdapter1(), factory.GetInvoicesDataAdapter1(),
            factory.GetdpConsultationItemsDataReader(), factory.GetInvoiceDetailsDataAdapter1(), factory.GetdpClientExportDataAdapter1()}
        For Each item As Object In handedOut
            Assert.Equal("MPBFSQL", item.GetType().Assembly.GetName().Name)
        Next
    End Sub

End Class
