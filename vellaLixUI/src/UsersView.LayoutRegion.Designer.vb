Partial Class UsersView
    Inherits DevExpress.XtraEditors.XtraUserControl

#Region "Layout"
#End Region
End Class
