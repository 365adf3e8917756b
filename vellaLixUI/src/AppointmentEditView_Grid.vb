' Declares the appointment edit form's editor controls, layout items and error provider, along
' with the presenter reference and private state fields, and releases the designer component
' container when the form is disposed. The form is a DevExpress XtraForm that implements the
' presenter's IAppointmentEdit interface. Its controls are Friend WithEvents, so handlers declared
' elsewhere in the class can attach to them with Handles clauses.
Imports vellaLix.MPPresenter
Imports vellaLix.MPClasses
Imports System.Data.SqlClient
Imports DevExpress.Xpo
Imports DevExpress.Data.Filtering
Imports DevExpress.XtraScheduler
Imports DevExpress.XtraEditors.DXErrorProvider
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraEditors.Controls
Imports vellaLix.VellaLixControls

Partial Public Class AppointmentEditView_Grid
    Inherits DevExpress.XtraEditors.XtraForm
    Implements MPPresenter.IAppointmentEdit

    'Form overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Only the component container is released here, and only on an explicit Dispose
        ' (disposing True). The Nothing check covers a form whose designer added no components.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base call runs on every path, so the form's own window and child controls are
        ' released even when components is Nothing.
        MyBase.Dispose(disposing)
    End Sub

    ''' <summary>
    ''' Because these fields are WithEvents, reassigning one detaches its Handles-clause event
    ''' handlers from the old control and attaches them to the new one.
    ''' </summary>
    Friend WithEvents chkSendEmailReminder As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents chkSendSMSReminder As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents chkSMSRemindersSent As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents chkSendConfirmationLetter As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents chkConfirmationLetterSent As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents dteConfirmationLetterSentDate As DevExpress.XtraEditors.DateEdit
    Friend WithEvents dteAppointmentCreated As DevExpress.XtraEditors.DateEdit
    Friend WithEvents cboAppointmentCreatedBy As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents cboClients As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents dtStart As DevExpress.XtraEditors.DateEdit
    Friend WithEvents dtEnd As DevExpress.XtraEditors.DateEdit
    Friend WithEvents checkAllDay As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents timeStart As DevExpress.XtraEditors.TimeEdit
    Friend WithEvents timeEnd As DevExpress.XtraEditors.TimeEdit
    Friend WithEvents edStatus As DevExpress.XtraScheduler.UI.AppointmentStatusEdit
    Friend WithEvents edLabel As DevExpress.XtraScheduler.UI.AppointmentLabelEdit
    Friend WithEvents btnRecurrence As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btnOK As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents chkClientHasArrived As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents btnCancel As DevExpress.XtraEditors.SimpleButton

#Region " Windows Form Designer generated code "

    Private presenter As AppointmentEditPresenter

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

#End Region

    Private _noOfReferralVisits As Integer

    ''' <summary>
    ''' ReadOnly limits assignment to a constructor or initializer, so the IAppointmentBook
    ''' reference stays fixed for the form's lifetime.
    ''' </summary>
    Private ReadOnly _parentForm As vellaLix.MPPresenter.IAppointmentBook

    Private _qtyOfReferralVisitsUsed As Integer

    Private openRecurrenceForm As Boolean
    Private suspendUpdateCount As Integer
    Private _editingAppt As Boolean
    Private DisableClose As Boolean
    Private _aptReminder As vellaLix.Data.AppointmentReminder
    Private _schedular As DevExpress.XtraScheduler.SchedulerControl
    Private filteredStorage As DevExpress.XtraScheduler.SchedulerStorage
    Private dpConsultationItems As vellaLix.MPBF.dpConsultationItemsDataSet
    Private _ClientID As System.Guid
    Private _allowApptConflicts As Boolean

    Friend WithEvents LayoutControlItem2 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents txtProviderNo As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LayoutControlItem1 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents DxErrorProvider1 As DevExpress.XtraEditors.DXErrorProvider.DXErrorProvider
End Class
