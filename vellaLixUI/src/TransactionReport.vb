' Declares a DevExpress XtraForm that implements ITransactions and holds the designer-managed
' parts of a transaction report screen. Its Dispose releases the designer's component container
' before the base form cleans up. The WithEvents fields hold grid columns, hyperlink editors,
' buttons and layout items, so handlers declared with Handles clauses can attach to them. Beside
' the controls, it keeps a presenter reference, a registry path for saved layouts, the last grid
' cell and tooltip info, and an optional choice of which data to export.
Imports vellaLix.MPPresenter
Imports vellaLix.MPPresenter.ApplicationEnums

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class TransactionReport
    Inherits DevExpress.XtraEditors.XtraForm
    Implements ITransactions

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' When disposing is True the call comes from Dispose() rather than the finalizer, so
        ' managed components may still be touched. The container is Nothing when the designer
        ' created no components that need it, which is why it is checked first.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' Runs on both the managed and finalizer paths, so the base form always releases its
        ' window handle and child controls.
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' These fields are Friend, so code anywhere in the assembly can reach them. They are
    ''' WithEvents, so reassigning a field moves any Handles-clause handlers to the new object.
    ''' </summary>
    Friend WithEvents GridColumn14 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn15 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn16 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn17 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn18 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn19 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn20 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn21 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colPaymentGUID1 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colClientGUID2 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colLocation1 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colPractitioner1 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colPaymentID1 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colPaymentAmount1 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colBanked As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colBankedDate As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colPaymentMethod As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colChequeNo As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colPaymentForGLGUID1 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colTotalAmountPaid As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colGSTPaid As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colPaymentDate As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colPaymentGSTAmount As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colPaymentGSTAmount1 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colPaidOffInvoice As DevExpress.XtraGrid.Columns.GridColumn
    ''' <summary>
    ''' Repository items are in-place editors that can be shared by several columns. A hyperlink
    ''' edit draws the cell value as a clickable link and raises its own click events, separate from
    ''' the column's.
    ''' </summary>
    Friend WithEvents ddgvInvoiceLinkToGLRecord As DevExpress.XtraEditors.Repository.RepositoryItemHyperLinkEdit
    Friend WithEvents colPaymentInvoiceID As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents btnCollapse As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btnExpand As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents lcibtnCollapse As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lcibtnExpand As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents btnRestoreDefaultLayout As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents LayoutControlItem17 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents colPaymentID2 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents btnSwitchView As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents lciSwitchView As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents ddgvPaymentInvoicesLinkToInvoice As DevExpress.XtraEditors.Repository.RepositoryItemHyperLinkEdit
    Friend WithEvents ddgvPaymentInvoicesLinkToPayment As DevExpress.XtraEditors.Repository.RepositoryItemHyperLinkEdit
    Friend WithEvents ddgvInvoiceToGLRecord As DevExpress.XtraEditors.Repository.RepositoryItemHyperLinkEdit
    Friend WithEvents ddgvInvoicePaymentsLinkToInvoice As DevExpress.XtraEditors.Repository.RepositoryItemHyperLinkEdit
    Friend WithEvents ddgvInvoicePaymentsLinkToPayment As DevExpress.XtraEditors.Repository.RepositoryItemHyperLinkEdit
    Friend WithEvents ddgvPaymentToGLRecord As DevExpress.XtraEditors.Repository.RepositoryItemHyperLinkEdit
    Friend WithEvents colGLReferenceToClientGUID As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colPaymentID3 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colPaymentDate1 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colPaymentAmount2 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colPaymentMethod1 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents chkPrinted As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    ''' <summary>
    ''' A grid view on its own, carrying the gcol-prefixed columns and the glnkTransactionID link
    ''' editor below.
    ''' </summary>
    Friend WithEvents gvExtendedTransactionList As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents gcolTransactionType As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents gcolTransactionID As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents gcolTransactionDate As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents gcolPaymentMethod As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents gcolBillTo As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents gcolClient As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents gcolLocation As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents gcolPractitioner As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents gcolTransactionAmount As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents gcolGLGUID As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents glnkTransactionID As DevExpress.XtraEditors.Repository.RepositoryItemHyperLinkEdit
    Friend WithEvents gcolInvoiceGST As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents gcolPaymentGST As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents chkAutoFilter As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents LayoutControlItem10 As DevExpress.XtraLayout.LayoutControlItem

#Region "Private Variables"
    ''' <summary>
    ''' Holds the TransactionsPresenter for this form and is Nothing until something assigns it, so
    ''' any call through it before then throws a NullReferenceException.
    ''' </summary>
    Private presenter As MPPresenter.TransactionsPresenter
#End Region

#Region "methods/Subs"

#Region "Binding Form Containers to .Net Settings"

    ''' <summary>
    ''' The path has no hive prefix and ends in a backslash, so a name appended directly to it forms
    ''' a subkey path.
    ''' </summary>
    Private Const regLayoutLocation As String = "Software\symeLin\vellaLix\layouts\TransactionReport\"

#End Region
#End Region

#Region "Extra Code"
    ''' <summary>
    ''' Remembers a grid position as a column, a row handle and its ToolTipControlInfo. Comparing
    ''' against these lets code tell whether the pointer is still over the same cell.
    ''' </summary>
    Private lastcolumn As DevExpress.XtraGrid.Columns.GridColumn
    ''' <summary>
    ''' Starts at 0, which in an XtraGrid view is the handle of the first data row, not an invalid
    ''' marker, so it cannot by itself signal that no cell has been recorded yet.
    ''' </summary>
    Private lastRowHandle As Integer
    Private lastinfo As DevExpress.Utils.ToolTipControlInfo


    ''' <summary>
    ''' Nullable, so it starts with no value. Read HasValue before Value, because Value throws
    ''' InvalidOperationException when no view has been chosen.
    ''' </summary>
    Private viewToExport As DataToExport?


#End Region


End Class
