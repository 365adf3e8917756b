<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class UsersView
    Inherits DevExpress.XtraEditors.XtraUserControl
    Implements vellaLix.MPPresenter.IUsers

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents UsersBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents UserTitleGUIDLookUpEdit As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents UserFirstnameTextEdit As DevExpress.XtraEditors.TextEdit
    Friend WithEvents UserLastNameTextEdit As DevExpress.XtraEditors.TextEdit
    Friend WithEvents AccessLevelIDLookUpEdit As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents UserPasswordTextEdit As DevExpress.XtraEditors.TextEdit
    Friend WithEvents UserEmailAddressTextEdit As DevExpress.XtraEditors.TextEdit
    Friend WithEvents MustChangePasswordAtLoginCheckEdit As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents ConfirmPasswordTextEdit As DevExpress.XtraEditors.TextEdit
    Friend WithEvents DateOfBirthDateEdit As DevExpress.XtraEditors.DateEdit
    Friend WithEvents chkIsAdmin As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents UserIDTextEdit As DevExpress.XtraEditors.TextEdit
    Friend WithEvents PractitionerQualifications1TextEdit As DevExpress.XtraEditors.TextEdit
    Friend WithEvents PractitionerQualifications2TextEdit As DevExpress.XtraEditors.TextEdit
    Friend WithEvents PasswordEncryptedTextEdit As DevExpress.XtraEditors.TextEdit
    Friend WithEvents DxErrorProvider1 As DevExpress.XtraEditors.DXErrorProvider.DXErrorProvider
    Friend WithEvents chkEnabled As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents txtUserABN As DevExpress.XtraEditors.TextEdit
    Friend WithEvents chkUseBusinessABN As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents UsersDataNavigator As DevExpress.XtraEditors.DataNavigator
    Friend WithEvents chkUseBusinessBankingInfo As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents txtUserBankBranch As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtUserAccountName As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtUserAccountNumber As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtUserBSB As DevExpress.XtraEditors.TextEdit
    Friend WithEvents BarManager1 As DevExpress.XtraBars.BarManager
    Friend WithEvents barDockControlTop As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlBottom As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlLeft As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlRight As DevExpress.XtraBars.BarDockControl
    Friend WithEvents ArgusEmailAddressTextBox As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ReferralNetIDTextBox As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtWindowsUsername As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ddTemplatesEmail As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents ddTemplatesSMS As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents LayoutControl1 As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents LayoutControlGroup1 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlItem10 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem20 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem22 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem24 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem25 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem27 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem28 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem34 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem35 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem36 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem37 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lciDataNavigator As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem40 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem42 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem43 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents TabbedControlGroup1 As DevExpress.XtraLayout.TabbedControlGroup
    Friend WithEvents lgrpPermissions As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents lgrpUserDetails As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlItem1 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem2 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem3 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem4 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem5 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem6 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem7 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem8 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem9 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lgrpBanking As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents lgrpUserBankingDetails As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlItem11 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem12 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem13 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem14 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlGroup2 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents EmptySpaceItem2 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents xpcPermissions As DevExpress.Xpo.XPCollection
    Friend WithEvents grdPermissions As DevExpress.XtraGrid.GridControl
    Friend WithEvents gvPermissions As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents GridView2 As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents LayoutControlItem16 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents ddPermission As DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit
    Friend WithEvents xpcUserPermissions As DevExpress.Xpo.XPCollection
    Friend WithEvents GridColumn1 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colUserID As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colID As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn3 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colPermissionID As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colPermitted As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents MedicalObjectsIDTextEdit As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LayoutControlItem15 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents txtiCalFile As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LayoutControlItem18 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents ReferralNetPasswordTextEdit As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LayoutControlItem17 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents UserArgusPasswordTextEdit As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LayoutControlItem19 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents ceReceiveAppointmentChanges As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents LayoutControlItem23 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents ceSendDailyTaskList As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents LayoutControlItem26 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lgrpGoogleCal As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LabelControl1 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LayoutControlItem21 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents chkEnableGCalSync As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents LayoutControlItem29 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents txtU As System.Windows.Forms.TextBox
    Friend WithEvents LayoutControlItem30 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents btnGetAccessCode As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents LayoutControlItem31 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents txtP As System.Windows.Forms.MaskedTextBox
    Friend WithEvents grpGoogleCalSync As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlItem32 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lnkGoogle As DevExpress.XtraEditors.HyperLinkEdit
    Friend WithEvents LayoutControlItem33 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents btnTestConnection As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents LayoutControlItem38 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents btnCheckCalendarID As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents LayoutControlItem39 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents txtDaysBack As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents LayoutControlItem41 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents txtDaysFwd As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents LayoutControlItem44 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents chkIncPhone As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents LayoutControlGroup4 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlItem45 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents chkIncApptNotes As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents LayoutControlItem46 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents chkIncEmail As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents LayoutControlItem47 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents chkIncConsultType As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents LayoutControlItem48 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents chkIncReferralQty As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents LayoutControlItem49 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents txtCalURL As System.Windows.Forms.TextBox
    Friend WithEvents LayoutControlItem50 As DevExpress.XtraLayout.LayoutControlItem

    Private _googleCal As MPGCal.Main
    Private _UsersPresenter As vellaLix.MPPresenter.UsersPresenter
    Private _passwordChanged As Boolean
    Private _designMode As Boolean
    Private _user As vellaLix.Data.Users
    Private _permissionsList As DevExpress.Xpo.XPCollection(Of vellaLix.Data.Permissions)

End Class
