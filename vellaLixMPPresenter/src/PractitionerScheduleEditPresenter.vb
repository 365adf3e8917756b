' Acts as the controller for an appointment edit form and supplies its lookup data. It extends the
' DevExpress AppointmentFormController and is built from the view's scheduler and appointment.
' Clients come from one reused instance dataset, while users, cancellation reasons and
' consultation items are built fresh by shared functions. Practitioners are read through a data
' reader for the view's user. SourceDescription reads and writes the Description of the
' controller's SourceAppointment directly.
Imports DevExpress.XtraScheduler
Imports System
Imports System.Data
Imports MPBF = vellaLix.MPBF
Imports vellaLix.Data

Public Class PractitionerScheduleEditPresenter
    Inherits DevExpress.XtraScheduler.UI.AppointmentFormController

    Private _view As IPractitionerScheduleEditView

    ''' <summary>
    ''' This dataset is cleared and refilled on every GetClients call, so callers get the same
    ''' object back and any earlier reference sees its rows replaced.
    ''' </summary>
    Private dsClients As New MPBF.dpClientListDataSet
    Private daClients As MPBF.IdpClientListDataAdapter = MPBF.DataAdapterFactory.GetdpClientListDataAdapter

    Private dsClientReferrals As New MPBF.dpClientReferralsDataSet
    Private daClientReferrals As MPBF.IdpClientReferralsDataAdapter = MPBF.DataAdapterFactory.GetdpClientReferralsDataAdapter

    Public Sub New(ByVal view As IPractitionerScheduleEditView)
        ' The view must already expose its scheduler and appointment, because the base constructor
        ' receives them here.
        MyBase.New(view.schedular, view.apt)
        _view = view
    End Sub
    Public Function GetClients() As MPBF.dpClientListDataSet
        dsClients.Clear()
        ' The license setting decides whether inactive clients are included in the list.
        daClients.Fill(dsClients, 0, 0, MPLicense.Config.IncludeInactiveClientsInClientList, False)
        Return dsClients
    End Function

    Public Shared Function GetUsers() As MPBF.dpUserListDataSet

        Dim ds As New MPBF.dpUserListDataSet
        Dim da As MPBF.IdpUserListDataAdapter = MPBF.DataAdapterFactory.GetdpUserListDataAdapter

        da.Fill(ds, False)

        Return ds

    End Function

    Public Shared Function GetCancellationReasons() As MPBF.CancellationReasonDataSet

        Dim ds As New MPBF.CancellationReasonDataSet
        Dim da As MPBF.ICancellationReasonDataAdapter = MPBF.DataAdapterFactory.GetCancellationReasonDataAdapter
        da.Fill(ds)
        Return ds
    End Function

    Public Function GetPractitioners() As vwAvailableCalendars_NewApptDataSet

        Dim ds As New vwAvailableCalendars_NewApptDataSet
        Dim dr As MPBF.IvwAvailableCalendarsDataReader = MPBF.DataReaderFactory.GetvwAvailableCalendarsDataReader

        ' The reader is opened for the view's UserID, loaded into the table, and disposed once
        ' Load has consumed it.
        Dim idr As IDataReader = dr.OpenByUserID(_view.UserID)

        ds.vwAvailableCalendars_NewAppt.Load(idr)

        idr.Dispose()

        Return ds
    End Function

    Public Shared Function GetConsultationItems() As MPBF.dpConsultationItemsDataSet

        Dim ds As New MPBF.dpConsultationItemsDataSet
        Dim da As MPBF.IdpConsultationItemsDataAdapter = MPBF.DataAdapterFactory.GetdpConsultationItemsDataAdapter

        da.Fill(ds)

        Return ds
    End Function

    Public Property SourceDescription() As String
        Get
            Return Me.SourceAppointment.Description
        End Get
        Set(ByVal value As String)
            Me.SourceAppointment.Description = value
        End Set
    End Property

End Class
