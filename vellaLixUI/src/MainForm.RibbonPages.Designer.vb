Imports DevExpress.XtraBars, DevExpress.XtraNavBar, DevExpress.XtraEditors, DevExpress.XtraEditors.Controls, DevExpress.XtraBars.Ribbon
Imports MPPresenter
Imports MPPresenter.StandardPresenter
Imports MPSync
Imports MPBFSQL
Imports DORRATRO


Partial Class MainForm
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    Friend WithEvents barbtnitmReminders As DevExpress.XtraBars.BarLargeButtonItem
    Friend WithEvents barbtnitmLetters As DevExpress.XtraBars.BarLargeButtonItem
    Friend WithEvents SMSBalance As DevExpress.XtraBars.BarEditItem
    Friend WithEvents barbtnitmFullClientExport As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents baritmSyncEverything As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents barbtnItmResetTransactions As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents barbtnitmSync As DevExpress.XtraBars.BarLargeButtonItem
    Friend WithEvents barbtnitmFindClient As DevExpress.XtraBars.BarLargeButtonItem
    Friend WithEvents barbtnitmSyncFiles As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents barbtnitmDataMaintenance As DevExpress.XtraBars.BarLargeButtonItem
    Friend WithEvents AlertControl1 As DevExpress.XtraBars.Alerter.AlertControl
    Friend WithEvents barbtnitmInvoices As DevExpress.XtraBars.BarLargeButtonItem
    Friend WithEvents baredtitmSuggestions As DevExpress.XtraBars.BarEditItem
    Friend WithEvents SuggestionsHyperlink As DevExpress.XtraEditors.Repository.RepositoryItemHyperLinkEdit
    Friend WithEvents barbtnitmSyncDBNow As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents barbtnitmRecreateAppointments As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents baredtitmRemoteSupport As DevExpress.XtraBars.BarEditItem
    Friend WithEvents SuggestionsHyperLinkEdit1 As DevExpress.XtraEditors.Repository.RepositoryItemHyperLinkEdit
    Friend WithEvents RemoteSupportHyperlink As DevExpress.XtraEditors.Repository.RepositoryItemHyperLinkEdit
    Friend WithEvents LocationLookupEdit As DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit
    Friend WithEvents btnRefreshSMSBalance As DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit
    Friend WithEvents pgeAppointments As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents pgegrpAppointments As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents pgegrpClients As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents pgegrpFinancial As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents pgegrpHelp As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents pgeReports As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents pgegrpSyncAppt As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents pgegrpExitAppt As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents pgeLetters As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents RibbonPageGroup8 As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents pgeSystem As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents pgegrpOptions As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents pgegrpDataMaintenance As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents pgeInvoices As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents pgeHelp As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents pmAppMain As DevExpress.XtraBars.Ribbon.ApplicationMenu
    Friend WithEvents pgeClients As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents pgeSyncClient As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents pgegrpExitClient As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents pgeSyncReports As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents RibbonPageGroup5 As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents pgeSyncLetters As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents RibbonPageGroup15 As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents pgeSyncInv As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents RibbonPageGroup14 As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents pgeSync As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents pgeExit As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents pgegrpClientReports As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents pgegrpReferrals As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents barbtnitmApptNotInvoiced As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents barbtnitmClientDocument As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents barbtnitmClientEmail As DevExpress.XtraBars.BarButtonItem
End Class
