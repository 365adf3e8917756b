' Declares the designer-held controls of a DevExpress user control that implements
' IPracticeControl, plus its data fields: check boxes with their layout items, a DXErrorProvider,
' a referrer grid lookup with its grid view and columns, and a postcode lookup repository item.
' Each XPO collection field is declared beside its own UnitOfWork, giving clients, referrals,
' postcodes and referrers separate sessions.
Imports DevExpress.Xpo
Imports DevExpress.XtraEditors
Imports DevExpress.Data.Filtering
Imports vellaLix.Data
Imports MPBF
Imports DevExpress.XtraEditors.Repository

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class ATAPS_Main
    Inherits DevExpress.XtraEditors.XtraUserControl
    Implements IPracticeControl

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents icd_no_formal_diagnosis As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents st_family_therapy As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents st_play_therapy As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents st_parent_behaviour As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents icd_no_formal_diagnosis_LayoutItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents birth_date_LayoutItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents due_birth_date_LayoutItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents AdditionalStrategy_LayoutControlGroup As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents st_play_therapy_LayoutItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents st_parent_behaviour_LayoutItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents st_family_therapy_LayoutItem As DevExpress.XtraLayout.LayoutControlItem
    ''' <summary>
    ''' The DevExpress error provider shows validation error icons beside editors on this control.
    ''' </summary>
    Friend WithEvents DxErrorProvider1 As DevExpress.XtraEditors.DXErrorProvider.DXErrorProvider
    ''' <summary>
    ''' A GridLookUpEdit shows its drop-down list as a grid rather than a plain list.
    ''' </summary>
    Friend WithEvents ReferrerGUIDTextEdit As DevExpress.XtraEditors.GridLookUpEdit
    ''' <summary>
    ''' A repository item only holds editor settings; it is not placed on the form itself but used
    ''' for in-place editing inside a container such as a grid.
    ''' </summary>
    Friend WithEvents ddPostcode As DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit
    Friend WithEvents GridLookUpEdit1View As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents colReferrerGUID As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colReferrerFullName As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colReferrerOrganisation As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colReferrerAddressLine1 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colReferrerPostcodeGUID As DevExpress.XtraGrid.Columns.GridColumn

    'common variable
    Private hostLayout As DevExpress.XtraLayout.LayoutControl
    Private clientGUID As System.Guid
    ''' <summary>
    ''' XPO does not allow objects from different sessions to be mixed, so any object taken from one
    ''' collection belongs to that collection's own UnitOfWork, and its changes are saved only when
    ''' that unit is committed.
    ''' </summary>
    Private client As XPCollection(Of vellaLix.Data.Client)
    Private clientUOW As DevExpress.Xpo.UnitOfWork
    Private referrals As XPCollection(Of vellaLix.Data.Referral)
    Private referralUOW As DevExpress.Xpo.UnitOfWork
    Private postcodes As XPCollection(Of vellaLix.Data.Postcode)
    Private postcodesUOW As DevExpress.Xpo.UnitOfWork
    Private referrers As XPCollection(Of vellaLix.Data.Referrers)
    Private referrersUOW As DevExpress.Xpo.UnitOfWork

End Class
