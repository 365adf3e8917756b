' Declares the layout, toolbar, navigator and lookup controls of a DevExpress form that implements
' ISelectRecipient, along with the private state it keeps for a referrer recipient, its secure
' messaging provider, its messaging ID and the referrer list. Dispose releases the designer's
' component container before handing off to the base form. Because the controls and the referrer
' table are declared WithEvents, methods can attach to their events through Handles clauses.
Imports vellaLix.MPPresenter
Imports vellaLix.MPPresenter.ApplicationEnums
Imports clsPracticeDB
Imports DevExpress.XtraBars
Imports DevExpress.XtraGrid
Imports DevExpress.XtraLayout
Imports DevExpress.XtraTreeList
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraTreeList.Columns
Imports DevExpress.XtraEditors
Imports vellaLix.MPPresenter.HL7.MDMMessage

<Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class SelectRecipient
    Inherits DevExpress.XtraEditors.XtraForm
    Implements vellaLix.MPPresenter.ISelectRecipient

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The component container is released only on an explicit dispose, not during
        ' finalization, and only if the designer actually created it.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base call runs whether or not the container existed, so the form's own resources are
        ' released on every dispose.
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Each Friend WithEvents control field can be wired to event handlers with Handles clauses and
    ''' is reachable from other code in the same assembly.
    ''' </summary>
    Friend WithEvents ItemForMedicalObjectsUserID As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem3 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents ReferrerSecureMessagingProviderLookupEdit As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents BarManager1 As DevExpress.XtraBars.BarManager
    Friend WithEvents Bar1 As DevExpress.XtraBars.Bar
    Friend WithEvents barbtnitmNew As DevExpress.XtraBars.BarLargeButtonItem
    Friend WithEvents barbtnitmDelete As DevExpress.XtraBars.BarLargeButtonItem
    Friend WithEvents Bar3 As DevExpress.XtraBars.Bar
    Friend WithEvents barDockControlTop As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlBottom As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlLeft As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlRight As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barbtnitmSend As DevExpress.XtraBars.BarLargeButtonItem
    Friend WithEvents barbtnitmCancel As DevExpress.XtraBars.BarLargeButtonItem
    Friend WithEvents EmptySpaceItem1 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents EmptySpaceItem2 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents EmptySpaceItem3 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents EmptySpaceItem4 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents DataNavigator1 As DevExpress.XtraEditors.DataNavigator
    Friend WithEvents LayoutControlItem2 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents barbtnitmSave As DevExpress.XtraBars.BarLargeButtonItem
    Friend WithEvents baritmReferrerInfo As DevExpress.XtraBars.BarStaticItem

#Region "Methods"

#Region "Properties"

#Region "ISelectRecipient"

    ''' <summary>
    ''' Both Boolean flags start as False until code assigns them.
    ''' </summary>
    Private CheckedForUnsaved As Boolean

    Private _presenter As MPPresenter.SelectRecipientPresenter

    Dim OKToClose As Boolean

    Private _recipient As MPBF.ReferrersDataSet.ReferrersRow

    Private _secureMessagingProvider As SecureMessagingProvider

    ''' <summary>
    ''' Starts as Nothing until a value is assigned.
    ''' </summary>
    Private _messagingID As String

    Private _referrerList As MPBF.ReferrersDataSet

    ''' <summary>
    ''' When this field is reassigned, WithEvents moves every Handles subscription from the old
    ''' table to the new one.
    ''' </summary>
    Private WithEvents _referrerListTable As MPBF.ReferrersDataSet.ReferrersDataTable

#End Region


#End Region
    
#End Region
End Class
