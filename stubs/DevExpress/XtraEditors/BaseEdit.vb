' Stand-in for DevExpress.XtraEditors.BaseEdit: what every editor offers, whatever Windows Forms control it derives from.
Namespace DevExpress.XtraEditors
    Public Interface BaseEdit
        Property EditValue As Object
    End Interface
End Namespace
