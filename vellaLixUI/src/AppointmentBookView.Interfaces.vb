#Region "Imports..."

Imports System.Data.SqlTypes
Imports vellaLix.Dialogs.Progress
Imports DevExpress.Utils
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraScheduler
Imports DevExpress.XtraLayout
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.Dashboard
Imports vellaLix.MPPresenter
Imports vellaLix.MPPresenter.AppointmentCalendar

#End Region


Partial Public Class AppointmentBookView
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm
    Implements IAppointmentBook, IAppointmentsReminders, IPractitionerSchedule


End Class
