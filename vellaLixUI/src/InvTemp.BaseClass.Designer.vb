Partial Class InvTemp
    Inherits DevExpress.XtraReports.UI.XtraReport

End Class
