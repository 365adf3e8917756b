' Stand-in for DevExpress.XtraEditors.Popup.PopupBaseForm: the editors' drop-down windows (a plain setting here).
Namespace DevExpress.XtraEditors.Popup
    Public Class PopupBaseForm
        Inherits System.Windows.Forms.Form

        Public Shared Property ForceRemotingCompatibilityMode As Boolean
    End Class
End Namespace
