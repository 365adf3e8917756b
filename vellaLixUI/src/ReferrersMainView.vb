' Declares the designer-owned part of a DevExpress user control for maintaining referrers, which
' implements the IReferrers and IMaintenanceControlGrid contracts. It holds layout items, editors,
' search buttons, grid columns and an XPO collection as WithEvents fields, so Handles clauses in
' the class can bind to them. It also keeps the presenter, a maintenance reference, the key and
' display field names, and the selected secure messaging provider. Dispose releases the designer's
' component container before the base control's resources.
Imports vellaLix.MPPresenter
Imports DevExpress.Data
Imports DevExpress.Xpo
Imports DevExpress.XtraEditors

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class ReferrersMainView
    Inherits DevExpress.XtraEditors.XtraUserControl
    Implements MPPresenter.IReferrers, IMaintenanceControlGrid

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Because these fields are WithEvents, assigning a new instance to one detaches any
    ''' Handles-bound handlers from the old control and attaches them to the new one.
    ''' </summary>
    Friend WithEvents ItemForReferrerPostcodeGUID As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents ItemForReferrerProviderID As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents ItemForReferrerEmail As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents ItemForReferralSourceGUID As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents ArgusEmailAddressLayoutItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents ItemForReferrerPhone2 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents ItemForReferrerSecureMessagingProvider As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents ArgusSearchButton As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents ReferralNetUserIDTextEdit As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ReferralNetUserIDLayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents ArgusSearchLayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents ReferralNetSearchButton As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents ReferralNetSearchLayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents MedicalObjectsSearchButton As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents MedicalObjectUserIDTextEdit As DevExpress.XtraEditors.TextEdit
    Friend WithEvents MedicalObjectsLayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents MedicalObjectsSearchLayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents SimpleLabelItem1 As DevExpress.XtraLayout.SimpleLabelItem
    Friend WithEvents SplitterItem1 As DevExpress.XtraLayout.SplitterItem
    Friend WithEvents EmptySpaceItem1 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents EmptySpaceItem2 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents EmptySpaceItem3 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents EmptySpaceItem4 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents EmptySpaceItem5 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents EmptySpaceItem6 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents SplitterItem2 As DevExpress.XtraLayout.SplitterItem
    Friend WithEvents EmptySpaceItem7 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents ReferrerInactiveCheckEdit As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents LayoutControlItem3 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents colReferrerInactive As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents ReferrerSecureMessagingProviderLookupEdit As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents ItemForReferrerATAPSCode As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents ReferrerATAPSCodeTextEdit As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LayoutControlItem4 As DevExpress.XtraLayout.LayoutControlItem
    ''' <summary>
    ''' An XPO collection of persistent objects that can serve as a data source for bound editors or
    ''' grids.
    ''' </summary>
    Friend WithEvents XpCollection1 As DevExpress.Xpo.XPCollection
    Friend WithEvents ReferrerATAPSTypeComboBoxEdit As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents colReferrerInactive1 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents chkInactive As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents EmptySpaceItem8 As DevExpress.XtraLayout.EmptySpaceItem

#Region " Fields "

    ''' <summary>
    ''' ReadOnly, so it can be set only in a constructor or initializer and stays the same presenter
    ''' for the control's lifetime.
    ''' </summary>
    Private ReadOnly presenter As ReferrersPresenter
    ''' <summary>
    ''' Not ReadOnly, unlike the presenter, so it can be assigned or replaced after construction.
    ''' </summary>
    Private _baseMaintenance As MPPresenter.IBaseMaintenance
    ''' <summary>
    ''' These constants hold property names as plain strings: the key column and the display column.
    ''' The compiler will not catch a renamed property, so they must be kept in step by hand.
    ''' </summary>
    Private Const IDField As String = "ReferrerGUID"
    Private Const FieldName As String = "ReferrerFullNameAndTitle"
    ''' <summary>
    ''' Holds one value of the ApplicationEnums.SecureMessagingProvider enumeration. Until it is
    ''' assigned, it is the enum's default value.
    ''' </summary>
    Private _secureMessagingProvider As ApplicationEnums.SecureMessagingProvider

#End Region

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' When disposing is False the call comes from the finalizer, where managed objects must
        ' not be touched. components is Nothing when the designer created no components.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' Runs on both paths so the base control always releases its own handle and child
        ' controls.
        MyBase.Dispose(disposing)
    End Sub

End Class
