' Declares the designer-generated half of InvoiceView, a DevExpress XtraUserControl that
' implements IInvoice. It holds the layout items, editors and buttons the designer creates, plus
' private fields for the presenter, parent view, print helper, the current invoice rows, email
' settings and lookup datasets. Disposal goes through the designer's component container first and
' then the base control.
Imports vellaLix.MPPresenter
Imports vellaLix.Utility
Imports vellaLix.UIHelpers
Imports vellaLix.MPBF
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraLayout.Utils
Imports DevExpress.XtraPrinting
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Columns
Imports vellaLix.vellaLixLibrary
Imports DevExpress.XtraRichEdit
Imports DevExpress.XtraRichEdit.API.Native
Imports DevExpress.XtraEditors.Repository

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class InvoiceView
    Inherits DevExpress.XtraEditors.XtraUserControl
    Implements vellaLix.MPPresenter.IInvoice

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Managed components are released only on an explicit Dispose call (disposing True); a
        ' finalizer pass skips them, and the Nothing check covers a container that was not
        ' assigned.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' This runs in both cases, so the base control always frees its own resources.
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets Handles clauses in the other part of the partial class attach to these
    ''' controls' events.
    ''' </summary>
    Friend WithEvents grpLayoutClientInvoice As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlItem16 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem12 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem13 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem14 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem15 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents EmptySpaceItem3 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents LayoutControlItem17 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem18 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents btnAddNewItemLayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents rgrpPartFullPayment As DevExpress.XtraEditors.RadioGroup
    Friend WithEvents LinkToInvoiceOrClientHyperlinkEdit As DevExpress.XtraEditors.HyperLinkEdit
    Friend WithEvents InvoicePrivateNotesMemoEdit As DevExpress.XtraEditors.MemoEdit
    Friend WithEvents LayoutControlItem8 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem26 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem11 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem10 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem9 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem6 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem21 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LinkToInvoiceOrClientHyperlinkEditLayoutControlItem As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem20 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents btnEmail As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents LayoutControlItem23 As DevExpress.XtraLayout.LayoutControlItem

#Region "PROPERTIES"

#Region "Class Variables"

    ''' <summary>
    ''' Integer fields such as this start at 0 until they are assigned.
    ''' </summary>
    Private _locationID As Integer

    Private presenter As InvoicePresenter

    Private _parentView As InvoiceMasterView

    Private InvoicePrint As InvoicePaymentHelper
    Private _invoiceID As Integer

    'VARIABLES FOR SENDING EMAIL
    Private _recipients As String()
    ''' <summary>
    ''' The subject and attachment path start as Nothing, not as empty strings, until they are set.
    ''' </summary>
    Private _emailSubject As String
    Private _fileAttachment As String
    Private _transactionTypeID As Integer


    Private _itemList As dpSaleableItemsDataSet
    ''' <summary>
    ''' Guid is a value type, so this field starts as Guid.Empty rather than Nothing; the same holds
    ''' for LinkedInvoiceClientGUID and _referencedClientGUID.
    ''' </summary>
    Private _clientGUIDToBeCharged As Guid


    ''' <summary>
    ''' Holds a single typed row, not a whole table, and the row stays tied to its parent table in
    ''' InvoiceDetailsDataSet.
    ''' </summary>
    Private _invoice As MPBF.InvoiceDetailsDataSet.GeneralLedgerRow
    Private _invoiceItem As MPBF.InvoiceDetailsDataSet.InvoicesItemsRow
    Private LinkedInvoiceClientGUID As Guid

#End Region


#End Region


    ''' <summary>
    ''' These dataset references stay Nothing until they are assigned.
    ''' </summary>
    Private _locationList As LocationsDataSet
    Private _appointmentList As dpClientAppointmentsDataSet

    Private _referencedClientGUID As Guid

End Class
