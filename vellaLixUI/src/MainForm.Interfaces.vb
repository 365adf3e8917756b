Option Strict Off
Imports MPBF
Imports DevExpress.XtraEditors
Imports DevExpress.XtraBars
Imports MPBFSQL

Partial Public Class MainForm
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm
    Implements vellaLix.MPPresenter.IMain
    Implements MPSync.ISyncView
    Implements MPGCal.IGCal

#Region " Windows Form Designer generated code "

#End Region

End Class
