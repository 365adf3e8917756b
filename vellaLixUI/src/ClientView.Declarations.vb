Partial Public Class ClientView
    Inherits DevExpress.XtraEditors.XtraUserControl

#Region " Declarations "

#End Region

End Class
