' Grid behaviour for the transaction report form. The rbTransactionDate value picks the layout: 0
' shows invoices with their payments as detail rows, 1 shows payments with their invoices, and 2
' shows one flat payment/invoice view. The radio handler clears TransactionList, rebuilds the
' grid's level tree and main view, and only then calls LoadData. The expand, collapse and switch
' buttons then act on whichever view that value made the main view. The link handlers read the
' GUID columns of the focused row and pass them to OpenRecord. The cached bold font lives from the
' first focused-row paint until the form is disposed.
Imports DevExpress.XtraGrid.Views.Grid.ViewInfo
Imports DevExpress.Utils
Imports DevExpress.XtraGrid
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid

Partial Public Class TransactionReport
    Inherits DevExpress.XtraEditors.XtraForm
    Implements MPPresenter.ITransactions

    ''' <summary>
    ''' Name for the single detail level. The radio handler rewrites it and uses the same string
    ''' both as the level tree node name and as the master view's ChildGridLevelName.
    ''' </summary>
    Private LevelName As String = "Payments"
    ''' <summary>
    ''' Given to grdTransactions in the constructor, once InitializeComponent has created the grid.
    ''' </summary>
    Private WithEvents ttc As New ToolTipController
    ''' <summary>
    ''' Bold font for the focused row of the extended list. It is created on first use in RowStyle
    ''' and disposed in the Disposed handler.
    ''' </summary>
    Private _focusedRowFont As Font
    Private Enum GroupByType
        None = 0
        DateRange = 1
        Week = 2
        Month = 3
        Year = 4
    End Enum

#Region "Grid"

    ''' <summary>
    ''' Handles both master views and paints a message in the empty-rows area, but only when the
    ''' view has no rows at all.
    ''' </summary>
    Private Sub gvTransactions_CustomDrawEmptyForeground(ByVal sender As System.Object, _
                                                       ByVal e As DevExpress.XtraGrid.Views.Base.CustomDrawEventArgs) _
                                                       Handles gvPayments.CustomDrawEmptyForeground, gvInvoices.CustomDrawEmptyForeground
        Dim sText As String = "No data available for the selected timeframe"
        Dim v As GridView = CType(sender, GridView)
        Dim vi As GridViewInfo = CType(v.GetViewInfo, GridViewInfo)
        If v.RowCount <> 0 Then Exit Sub
        ' A new font is made on each paint in which the view is empty, so it is disposed as soon
        ' as the text is drawn.
        Dim f As Font = New Font("Tahoma", 8, FontStyle.Regular)
        Dim r As Rectangle = vi.ViewRects.EmptyRows
        e.Graphics.DrawString(sText, f, Brushes.Black, r)
        f.Dispose()
    End Sub


    Private Sub rbTransactionDate_EditValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbTransactionDate.EditValueChanged
        ' Dropping the old dataset lets btnSwitchView see Nothing and clear DataMember until
        ' LoadData supplies new tables.
        TransactionList = Nothing
        'Removes all current nodes from tree, which represent detail levels 
        For i As Integer = (grdTransactions.LevelTree.Nodes.Count - 1) To 0 Step -1
            ' Counting down keeps each index valid, because every RemoveAt shifts the later nodes
            ' one place left.
            grdTransactions.LevelTree.Nodes.RemoveAt(i)
        Next
        ' All grouping and expand controls are made visible first, so cases 0 and 1 show them;
        ' case 2 hides them again.
        lcgGroupingOptions.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
        lciSwitchView.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
        lcibtnCollapse.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
        lcibtnExpand.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
        Select Case CInt(rbTransactionDate.EditValue)
            Case 0
                grdTransactions.MainView = gvInvoices
                btnSwitchView.Text = "Click here to just show Payments for these Invoices"
                LevelName = "Payments"
                ' The node name equals LevelName, and btnExpand looks up the detail by the same
                ' string ("Payments" here), so these names must change together.
                grdTransactions.LevelTree.Nodes.Add(LevelName, gvInvoicePayments)
                gvInvoices.ChildGridLevelName = LevelName
            Case 1
                grdTransactions.MainView = gvPayments
                btnSwitchView.Text = "Click here to just show the Invoices for these Payments"
                LevelName = "Invoices"
                ' Here the detail level is named "Invoices", the relation name that btnExpand uses
                ' when the value is 1.
                grdTransactions.LevelTree.Nodes.Add(LevelName, gvPaymentInvoices)
                gvPayments.ChildGridLevelName = LevelName
            Case 2
                ' btnExpand and btnCollapse only handle values 0 and 1, so their controls are
                ' hidden for the flat view.
                lcgGroupingOptions.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
                lciSwitchView.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
                lcibtnCollapse.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
                lcibtnExpand.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
                grdTransactions.MainView = gvPaymentInvoices
                LevelName = "Invoices and Payments"
                grdTransactions.LevelTree.Nodes.Add(LevelName, gvPaymentInvoices)
                gvPayments.ChildGridLevelName = LevelName
        End Select
        ' With this set, the grid shows only the detail levels added to the level tree above, not
        ' every relation in the data source.
        grdTransactions.ShowOnlyPredefinedDetails = True
        ' Called last, so the data binds to a main view and level tree that are already final.
        LoadData()
    End Sub

    Private Sub gridview_CustomDrawFooterCell(ByVal sender As System.Object, _
                                              ByVal e As DevExpress.XtraGrid.Views.Grid.FooterCellCustomDrawEventArgs) _
                                              Handles gvPayments.CustomDrawFooterCell, gvInvoices.CustomDrawFooterCell, _
                                              gvInvoicePayments.CustomDrawFooterCell, gvPaymentInvoices.CustomDrawFooterCell
        ' Centres footer text in all four master and detail views.
        e.Appearance.TextOptions.HAlignment = HorzAlignment.Center
    End Sub

    Private Sub btnExpand_Click(ByVal sender As System.Object, _
                                       ByVal e As System.EventArgs) Handles btnExpand.Click
        ' The previous cursor is kept so the Finally block can restore it even if the expansion
        ' throws.
        Dim os As Cursor = Cursor.Current
        Try
            Cursor.Current = Cursors.WaitCursor
            Dim rowDetailRelationName As String
            Dim TransactionView As GridView = Nothing
            rowDetailRelationName = ""
            Select Case CInt(rbTransactionDate.EditValue)
                Case 0
                    TransactionView = gvInvoices
                    ' Must match the level name added in rbTransactionDate_EditValueChanged for
                    ' the same radio value.
                    rowDetailRelationName = "Payments"
                Case 1
                    TransactionView = gvPayments
                    rowDetailRelationName = "Invoices"
            End Select
            With TransactionView
                ' BeginUpdate and EndUpdate wrap the loop so the view repaints once, not once per
                ' expanded row. The inner Finally makes sure EndUpdate still runs if an expansion
                ' fails.
                .BeginUpdate()
                Try
                    ' Data row handles run from 0 to DataRowCount - 1. With 3 invoices the handles
                    ' 0, 1 and 2 are expanded, and group rows are skipped.
                    For RowIndex As Integer = 0 To .DataRowCount - 1
                        'SetMasterRowExpanded is a method of GridView, not of MasterDetailView, thus 
                        'the second parameter is the name of the actual detail relation. GridView will 
                        'expand node linked through this relation.
                        .SetMasterRowExpanded(RowIndex, rowDetailRelationName, True)
                    Next
                Finally
                    .EndUpdate()
                End Try
            End With
        Finally
            Cursor.Current = os
        End Try
    End Sub

    Private Sub btnCollapse_Click(ByVal sender As System.Object, _
                                       ByVal e As System.EventArgs) Handles btnCollapse.Click
        Dim os As Cursor = Cursor.Current
        Dim TransactionView As GridView = Nothing
        Try
            Cursor.Current = Cursors.WaitCursor
            Select Case CInt(rbTransactionDate.EditValue)
                Case 0
                    TransactionView = gvInvoices
                Case 1
                    TransactionView = gvPayments
            End Select
            With TransactionView
                .BeginUpdate()
                ' Closes every open detail of the main view inside one update, so it repaints
                ' once.
                TransactionView.CollapseAllDetails()
                .EndUpdate()
            End With
        Finally
            Cursor.Current = os
        End Try
    End Sub

    Private Sub btnRestoreDefaultLayout_Click(ByVal sender As System.Object, _
                                          ByVal e As System.EventArgs) Handles btnRestoreDefaultLayout.Click
        RestoreDefaultLayout()
    End Sub

    ''' <summary>
    ''' Swaps the main view for the view on the other side of the master-detail pair. A master view
    ''' binds to Tables(0) and a detail view to Tables(1). For example, clicking while gvInvoices is
    ''' shown puts gvInvoicePayments on Tables(1) and relabels the button for the way back.
    ''' </summary>
    Private Sub btnSwitchView_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSwitchView.Click
        Dim CurrentViewName As String

        CurrentViewName = grdTransactions.MainView.Name
        Select Case CurrentViewName
            Case gvInvoices.Name
                grdTransactions.MainView = gvInvoicePayments
                ' With no data loaded, DataMember is cleared rather than reading Tables from a
                ' Nothing dataset.
                If IsNothing(TransactionList) = False Then
                    grdTransactions.DataMember = TransactionList.Tables(1).TableName
                Else
                    grdTransactions.DataMember = Nothing
                End If
                btnSwitchView.Text = "Click here to show the Invoices for these Payments"
            Case gvInvoicePayments.Name
                grdTransactions.MainView = gvInvoices
                If IsNothing(TransactionList) = False Then
                    grdTransactions.DataMember = TransactionList.Tables(0).TableName
                Else
                    grdTransactions.DataMember = Nothing
                End If
                btnSwitchView.Text = "Click here to just show Payments for these Invoices"
            Case gvPayments.Name
                grdTransactions.MainView = gvPaymentInvoices
                If IsNothing(TransactionList) = False Then
                    grdTransactions.DataMember = TransactionList.Tables(1).TableName
                Else
                    grdTransactions.DataMember = Nothing
                End If
                btnSwitchView.Text = "Click here to show Payments for these Invoices"
            Case gvPaymentInvoices.Name
                grdTransactions.MainView = gvPayments
                If IsNothing(TransactionList) = False Then
                    grdTransactions.DataMember = TransactionList.Tables(0).TableName
                Else
                    grdTransactions.DataMember = Nothing
                End If
                btnSwitchView.Text = "Click here to just show the Invoices for these Payments"
        End Select
    End Sub

    Private Sub ddgvInvoicePaymentsLinkToInvoice_OpenLink(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.OpenLinkEventArgs) Handles ddgvInvoicePaymentsLinkToInvoice.OpenLink
        ' Relation index 0 is the one level in the tree. If the focused invoice row has no open
        ' detail, GetDetailView returns Nothing and the handler exits.
        Dim detailView As GridView = CType(gvInvoices.GetDetailView(gvInvoices.FocusedRowHandle, 0), GridView)
        If IsNothing(detailView) = True Then Exit Sub
        ' In a payment detail row, GLPaymentForGLGUID holds the invoice the payment belongs to, so
        ' it is opened as an Invoice.
        Dim GLGUID As Guid = detailView.GetFocusedDataRow.Item("GLPaymentForGLGUID")
        Dim lTransactionType As MPBF.TransactionType
        lTransactionType = MPBF.TransactionType.Invoice
        Dim ClientGuid As Guid = detailView.GetFocusedDataRow.Item("ClientGUID")
        OpenRecord(ClientGuid, GLGUID, lTransactionType)
    End Sub

    Private Sub ddgvInvoicePaymentsLinkToPayment_OpenLink(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.OpenLinkEventArgs) Handles ddgvInvoicePaymentsLinkToPayment.OpenLink
        Dim detailView As GridView = CType(gvInvoices.GetDetailView(gvInvoices.FocusedRowHandle, 0), GridView)
        If IsNothing(detailView) = True Then Exit Sub
        ' The payment's own GLGUID opens the payment record itself.
        Dim GLGUID As Guid = detailView.GetFocusedDataRow.Item("GLGUID")
        Dim lTransactionType As MPBF.TransactionType
        lTransactionType = MPBF.TransactionType.Payment
        Dim ClientGuid As Guid = detailView.GetFocusedDataRow.Item("ClientGUID")
        OpenRecord(ClientGuid, GLGUID, lTransactionType)
    End Sub

    Private Sub ddgvPaymentInvoicesLinkToInvoice_OpenLink(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.OpenLinkEventArgs) Handles ddgvPaymentInvoicesLinkToInvoice.OpenLink
        Dim detailView As GridView = CType(gvPayments.GetDetailView(gvPayments.FocusedRowHandle, 0), GridView)
        If IsNothing(detailView) = True Then Exit Sub
        ' In an invoice detail row under a payment, InvoiceGUID is the key that opens that
        ' invoice.
        Dim GLGUID As Guid = detailView.GetFocusedDataRow.Item("InvoiceGUID")
        Dim lTransactionType As MPBF.TransactionType
        lTransactionType = MPBF.TransactionType.Invoice
        Dim ClientGuid As Guid = detailView.GetFocusedDataRow.Item("ClientGUID")
        OpenRecord(ClientGuid, GLGUID, lTransactionType)
    End Sub

    Private Sub ddgvPaymentInvoicesLinkToPayment_OpenLink(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.OpenLinkEventArgs) Handles ddgvPaymentInvoicesLinkToPayment.OpenLink
        Dim detailView As GridView = CType(gvPayments.GetDetailView(gvPayments.FocusedRowHandle, 0), GridView)
        If IsNothing(detailView) = True Then Exit Sub
        Dim GLGUID As Guid = detailView.GetFocusedDataRow.Item("GLGUID")
        Dim lTransactionType As MPBF.TransactionType
        lTransactionType = MPBF.TransactionType.Payment
        ' The client is read from the focused master payment row, not from the detail row.
        Dim ClientGuid As Guid = gvPayments.GetFocusedDataRow.Item("ClientGUID")
        OpenRecord(ClientGuid, GLGUID, lTransactionType)
    End Sub

    Private Sub ddgvPaymentToGLRecord_OpenLink(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.OpenLinkEventArgs) Handles ddgvPaymentToGLRecord.OpenLink
        ' Reads from the focused master payment row directly, so no detail view is needed.
        Dim GLGUID As Guid = gvPayments.GetFocusedDataRow.Item("GLGUID")
        Dim lTransactionType As MPBF.TransactionType
        lTransactionType = MPBF.TransactionType.Payment
        Dim ClientGuid As Guid = gvPayments.GetFocusedDataRow.Item("ClientGUID")
        OpenRecord(ClientGuid, GLGUID, lTransactionType)
    End Sub

    Private Sub ddgvInvoiceToGLRecord_OpenLink(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.OpenLinkEventArgs) Handles ddgvInvoiceToGLRecord.OpenLink
        ' InvoiceGUID from the master invoice row is passed as the GL record key.
        Dim GLGUID As Guid = gvInvoices.GetFocusedDataRow.Item("InvoiceGUID")
        Dim lTransactionType As MPBF.TransactionType
        lTransactionType = MPBF.TransactionType.Invoice
        Dim ClientGuid As Guid = gvInvoices.GetFocusedDataRow.Item("ClientGUID")
        OpenRecord(ClientGuid, GLGUID, lTransactionType)
    End Sub

    ''' <summary>
    ''' Shared, so every link handler, including those of the extended list, opens records through
    ''' the default InvoiceMasterForm instance. MdiParent is set before Show so the form opens as a
    ''' child of MainForm. LoadGLRecord runs after Show, and Activate then brings the form to the
    ''' front.
    ''' </summary>
    Private Shared Sub OpenRecord(ByVal lClientGUID As System.Guid, ByVal lGLGUID As System.Guid, ByVal lTransactionType As MPBF.TransactionType)
        With InvoiceMasterForm
            .MdiParent = MainForm
            .Show()
            .LoadGLRecord(lClientGUID, lGLGUID, lTransactionType)
            .Activate()
        End With
    End Sub

#End Region

#Region "Extended Transaction List"

    Private Sub gvExtendedTransactionList_RowStyle(ByVal sender As System.Object, _
                                              ByVal e As DevExpress.XtraGrid.Views.Grid.RowStyleEventArgs) _
                                              Handles gvExtendedTransactionList.RowStyle
        ' Negative row handles belong to group and other non-data rows, which keep their normal
        ' style.
        If e.RowHandle < 0 Then Exit Sub
        If e.RowHandle = gvExtendedTransactionList.FocusedRowHandle Then
            ' The bold font is built once from the current appearance font, so its family and size
            ' are kept, and reused. For example, Tahoma 8 becomes Tahoma 8 bold.
            Dim f As Font = e.Appearance.Font
            ' The font is made only once, from the font seen at the first focused-row paint, so
            ' later appearance font changes do not reach it.
            If _focusedRowFont Is Nothing Then
                _focusedRowFont = New Font(f, FontStyle.Bold)
            End If
            e.Appearance.Font = _focusedRowFont
        End If
    End Sub

    Private Sub TransactionReport_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed
        ' Releases the GDI font held by the cache when the form goes away.
        If _focusedRowFont IsNot Nothing Then
            _focusedRowFont.Dispose()
            _focusedRowFont = Nothing
        End If
    End Sub

    Private Sub glnkTransactionID_OpenLink(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.OpenLinkEventArgs) Handles glnkTransactionID.OpenLink
        Dim GLGUID As Guid = gvExtendedTransactionList.GetFocusedDataRow.Item("GLGUID")
        Dim lTransactionType As MPBF.TransactionType
        ' Only the exact text "Invoice" opens an invoice. Every other value, including other
        ' casing, opens the record as a Payment.
        If CStr(gvExtendedTransactionList.GetFocusedDataRow.Item("TransactionType")) = "Invoice" Then
            lTransactionType = MPBF.TransactionType.Invoice
        Else
            lTransactionType = MPBF.TransactionType.Payment
        End If
        Dim ClientGuid As Guid = gvExtendedTransactionList.GetFocusedDataRow.Item("ClientGUID")
        OpenRecord(ClientGuid, GLGUID, lTransactionType)
    End Sub

    Private Sub chkAutoFilter_CheckedChanged(ByVal sender As System.Object, _
                                          ByVal e As System.EventArgs) Handles chkAutoFilter.CheckedChanged
        ' One checkbox drives the auto filter row of all five views, so they switch together.
        gvExtendedTransactionList.OptionsView.ShowAutoFilterRow = chkAutoFilter.Checked
        gvInvoicePayments.OptionsView.ShowAutoFilterRow = chkAutoFilter.Checked
        gvInvoices.OptionsView.ShowAutoFilterRow = chkAutoFilter.Checked
        gvPaymentInvoices.OptionsView.ShowAutoFilterRow = chkAutoFilter.Checked
        gvPayments.OptionsView.ShowAutoFilterRow = chkAutoFilter.Checked

    End Sub


#End Region

    ''' <summary>
    ''' The tooltip controller is attached after InitializeComponent, because grdTransactions does
    ''' not exist before that call.
    ''' </summary>
    Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        grdTransactions.ToolTipController = ttc
    End Sub
End Class
