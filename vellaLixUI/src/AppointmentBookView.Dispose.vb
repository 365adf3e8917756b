' Tears down the appointment book form: explicit disposal frees its components, ribbon and dock
' manager, then the base form finishes and MainForm.ApptBook is cleared.
Imports DevExpress.Utils
Imports vellaLix.VellaLix.Logic
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.Office.Utils
Imports DevExpress.Utils.Menu
Imports DevExpress.XtraPrinting
Imports DevExpress.XtraBars
Imports DevExpress.XtraScheduler
Imports DevExpress.Utils.Paint
Imports DevExpress.XtraReports.UI
Imports vellaLix.MPPresenter
Imports vellaLix.VellaLix.Appointment

Partial Public Class AppointmentBookView
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm
    Implements IAppointmentBook, IAppointmentsReminders, IPractitionerSchedule

#Region " Windows Form Designer generated code "
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Managed members are released only when disposing is True, not on a finalizer call.
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
            ' Setting each field to Nothing after disposal stops a repeated Dispose from disposing
            ' it twice.
            If Not (RibbonControl2 Is Nothing) Then
                RibbonControl2.Dispose()
                RibbonControl2 = Nothing
            End If
            If Not (DockManager1 Is Nothing) Then
                DockManager1.Dispose()
                DockManager1 = Nothing
            End If

        End If
        MyBase.Dispose(disposing)
        ' Runs on both disposal paths, after the base form's teardown.
        MainForm.ApptBook = Nothing
    End Sub

    Public WithEvents SchedulerStorage1 As DevExpress.XtraScheduler.SchedulerStorage

#End Region

End Class
