Partial Class AppointmentEditView_Grid
    Inherits DevExpress.XtraEditors.XtraForm

    Friend WithEvents cboPractitioner As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents btnNewClient As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents chkEmailReminderSent As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents cboMeetings As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents rgrpApptType As DevExpress.XtraEditors.RadioGroup
    Friend WithEvents chkAppointmentCancelled As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents chkPhoneReminder As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents chkPhoneReminderSent As DevExpress.XtraEditors.CheckEdit
End Class
