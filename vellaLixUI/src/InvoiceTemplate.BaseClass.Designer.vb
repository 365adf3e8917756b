Partial Class InvoiceTemplate
    Inherits DevExpress.XtraReports.UI.XtraReport

End Class
