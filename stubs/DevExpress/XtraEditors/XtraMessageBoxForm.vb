' Stand-in for DevExpress.XtraEditors.XtraMessageBoxForm: the form message boxes are shown in (an XtraForm).
Namespace DevExpress.XtraEditors
    Public Class XtraMessageBoxForm
        Inherits XtraForm
    End Class
End Namespace
