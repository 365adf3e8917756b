Partial Class DashboardDesigner
    Inherits DevExpress.XtraEditors.XtraForm

End Class
