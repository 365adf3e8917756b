' Feeds a client-search view. Construction loads the client list and the unfiltered invoice list
' into the view, and GetAppointments fetches one client's appointments when called. Each load
' assigns its result straight to a view property, so the view must accept those assignments while
' the presenter is still being constructed.
Imports vellaLix.MPBF

Public Class ClientSearchPresenter

#Region " Private Variables "
    Private _view As IClientSearch
#End Region

#Region " Constructors "
    Public Sub New(ByVal view As IClientSearch)
        _view = view
        Init()
    End Sub
#End Region

#Region " Private Methods "
    Private Sub Init()
        GetClients()
        GetInvoiceIDs()
    End Sub

    Private Sub GetClients()
        Dim da As IdpClientListDataAdapter
        da = DataAdapterFactory.GetdpClientListDataAdapter
        Dim ds As New dpClientListDataSet
        ' This is the same fill as ClientSelectPresenter uses, but the dataset here is not kept
        ' after it is handed to the view.
        da.Fill(ds, TypeOfClient.Client, False, MPLicense.Config.IncludeInactiveClientsInClientList, False)
        _view.ClientList = ds
    End Sub

    ''' <summary>
    ''' The query returns one client's appointments, newest first. The outer joins keep appointments
    ''' that have no cancellation reason or no invoice item, and those columns come back null.
    ''' </summary>
    Public Sub GetAppointments(ByVal ClientGUID As Guid)
        Dim Sql As String = "SELECT Appointments.ClientGUID, Appointments.AppointmentGUID, Appointments.AppointmentStartTime, Appointments.AppointmentCancelled, " & _
                           "InvoicesItems.GLGUID, CancellationReason.CancellationReason " & _
                           "FROM CancellationReason RIGHT OUTER JOIN " & _
                           "Appointments ON CancellationReason.CancellationReasonGUID = Appointments.CancellationReasonGUID LEFT OUTER JOIN " & _
                           "InvoicesItems ON Appointments.AppointmentGUID = InvoicesItems.InvoiceItemAppointmentGUID " & _
                           "WHERE Appointments.ClientGUID = '{0}' " & _
                           "ORDER BY Appointments.AppointmentStartTime DESC"
        Dim dtb As New DataTableBuilder
        Sql = String.Format(Sql, ClientGUID)
        Dim dt As DataTable = dtb.GetDataTable(Sql)

        ' A GLGUID equal to Guid.Empty is replaced with DBNull, so the view meets only one null
        ' form. A Nothing table is still passed to the view unchanged.
        If Not IsNothing(dt) Then
            For Each dr As DataRow In dt.Rows
                If IsDBNull(dr("GLGUID")) = False Then
                    If Guid.Empty.Equals(dr("GLGUID")) Then
                        dr("GLGUID") = DBNull.Value
                    End If
                End If
            Next
        End If

        _view.AppointmentList = dt
    End Sub

    Private Sub GetInvoiceIDs()
        Dim da As IdpInvoiceListDataAdapter
        da = DataAdapterFactory.GetdpInvoiceListDataAdapter
        Dim ds As New dpInvoiceListDataSet
        da.Fill(ds)
        _view.InvoiceList = ds
    End Sub

#End Region

End Class
