' Declares a class with no members, importing the DevExpress XtraReports UI namespace.
Imports DevExpress.XtraReports.UI
Public Class StatementOfAccount


End Class
