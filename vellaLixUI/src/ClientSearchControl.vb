' Lets the user pick a client from a lookup, lists that client's appointments in a grid, and jumps
' from there to the appointment book, client view or invoice. The control is the view for a
' ClientSearchPresenter created on Load. The presenter pushes data in through the write-only
' ClientList, AppointmentList and InvoiceList properties. The control calls
' presenter.GetAppointments whenever the client selection changes. The chosen client's Guid is
' kept in _clientGUID, and the e-mail, document, SMS and client-view handlers return early while
' it is still Guid.Empty.
Imports DevExpress.Utils
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.Grid.ViewInfo

Public Class ClientSearchControl
    Implements MPPresenter.IClientSearch

    ''' <summary>
    ''' Set only when the lookup holds a value; clearing the lookup leaves the last client's Guid in
    ''' place.
    ''' </summary>
    Private _clientGUID As Guid
    Private presenter As MPPresenter.ClientSearchPresenter

    ''' <summary>
    ''' Kept so that SetSearchOrder can rebind the lookup when the order radio group changes; it is
    ''' Nothing until the presenter assigns ClientList.
    ''' </summary>
    Dim _clientList As MPBF.dpClientListDataSet

    Public WriteOnly Property ClientList() As MPBF.dpClientListDataSet Implements MPPresenter.IClientSearch.ClientList
        Set(ByVal value As MPBF.dpClientListDataSet)
            _clientList = value
            ' Assigning the list immediately binds the lookup to the sorted default view, so the
            ' lookup has no data source before this setter runs.
            Me.SetSearchOrder()
        End Set
    End Property

    Public Sub GoToAppointment(ByVal ClientGUID As Guid, ByVal AppointmentDate As Date, ByVal CreateInvoice As Boolean) Implements MPPresenter.IClientSearch.GoToAppointment
        CType(My.Application.OpenForms.Item("MainForm"), MainForm).GetAppointmentBook()
        ' Only the date part is passed, so an appointment at 14:30 is searched for by its day
        ' alone; CreateInvoice is forwarded unchanged.
        MainForm.ApptBook.FindSelectedAppointment(ClientGUID, AppointmentDate.Date, CreateInvoice, False)
        ' Closing the hosting form ends the search once navigation has started.
        Me.ParentForm.Close()
    End Sub

    Public Sub GoToClient(ByVal ClientGUID As Guid) Implements MPPresenter.IClientSearch.GoToClient
        CType(My.Application.OpenForms.Item("MainForm"), MainForm).GetClientView(ClientGUID, False)
        Me.ParentForm.Close()
    End Sub

    Private Sub ddClients_EditValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ddClients.EditValueChanged
        Try
            'ClearGrid
            grdAppointments.DataMember = Nothing
            ' The grid is emptied before loading, so if GetAppointments throws, the previous
            ' client's appointments are not left on screen.
            grdAppointments.DataSource = Nothing
            If Not Me.ddClients.EditValue Is Nothing Then
                ' The lookup's EditValue is taken to be the client Guid, and it is stored before
                ' the presenter call so the later handlers act on the same client.
                Me._clientGUID = Me.ddClients.EditValue
                presenter.GetAppointments(_clientGUID)
            Else
                ' Going through the property also resets the cached tooltip row.
                Me.AppointmentList = Nothing
            End If
        Catch ex As Exception
            ' Errors are shown to the user and reported rather than rethrown, so the control stays
            ' open.
            XtraMessageBox.Show("An error occurred, please close the Search screen and re-open", "Error encountered", MessageBoxButtons.OK, MessageBoxIcon.Error)
            HandledExceptionManager.ReportBug(ex.Message + vbCrLf + ex.StackTrace, True)
        End Try
    End Sub

    Private Sub ClientSearch_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' In the designer no presenter is created, so the presenter field stays Nothing there.
        If Not DesignMode Then presenter = New MPPresenter.ClientSearchPresenter(CType(Me, MPPresenter.IClientSearch))
        Me.ddClients.Focus()
    End Sub

    Private Sub gvAppointments_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles gvAppointments.DoubleClick
        ' Uses the focused row's start time and never asks for an invoice to be created.
        Me.GoToAppointment(Me._clientGUID, CDate(gvAppointments.GetFocusedRowCellValue(colAppointmentStartTime)), False)
    End Sub


    Private Sub btnGoto_ButtonClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles btnGoto.ButtonClick
        Me.GoToAppointment(Me._clientGUID, CDate(gvAppointments.GetFocusedRowCellValue(colAppointmentStartTime)), False)
    End Sub

    Public WriteOnly Property AppointmentList() As DataTable Implements MPPresenter.IClientSearch.AppointmentList
        Set(ByVal value As DataTable)
            ' Resets the tooltip cache, because a row index from the previous table would
            ' otherwise reuse a stale cancellation reason.
            lastRowHandle = -1
            Me.grdAppointments.DataSource = value
        End Set
    End Property

    Private Sub QuickTasksButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles QuickTasksButton.Click
        ' A Guid compared to Nothing is compared to Guid.Empty, so this fires only after a client
        ' has been chosen.
        If Not _clientGUID = Nothing Then Me.GoToClient(Me._clientGUID)
    End Sub

    Private Sub btnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrint.Click
        grdAppointments.ShowPrintPreview()
    End Sub

    Private Sub rgrpSearchOrder_EditValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rgrpSearchOrder.EditValueChanged
        ' The radio group can change before the presenter has supplied any clients.
        If _clientList Is Nothing Then Exit Sub
        SetSearchOrder()
    End Sub

    Private Sub SetSearchOrder()
        Dim dv As DataView = _clientList.Client.DefaultView
        Dim ddClientsLookUp As RepositoryItemLookUpEdit = ddClients.Properties
        ' An EditValue of 1 means last-first ordering; any other value means first-last. The sort,
        ' the display member and the visible column are switched together, so the lookup shows the
        ' same name it is sorted by.
        If CType(Me.rgrpSearchOrder.EditValue, Integer) = 1 Then
            dv.Sort = "ClientLastFirstName"
            ddClientsLookUp.DisplayMember = _clientList.Client.ClientLastFirstNameColumn.ColumnName
            ddClientsLookUp.Columns(_clientList.Client.ClientLastFirstNameColumn.ColumnName).Visible = True
            ddClientsLookUp.Columns(_clientList.Client.ClientFirstLastNameColumn.ColumnName).Visible = False
        Else
            dv.Sort = "ClientFirstLastName"
            ddClientsLookUp.DisplayMember = _clientList.Client.ClientFirstLastNameColumn.ColumnName
            ddClientsLookUp.Columns(_clientList.Client.ClientLastFirstNameColumn.ColumnName).Visible = False
            ddClientsLookUp.Columns(_clientList.Client.ClientFirstLastNameColumn.ColumnName).Visible = True
        End If
        ddClientsLookUp.DataSource = dv
        ' Only drops the local reference; the lookup keeps its properties.
        ddClientsLookUp = Nothing
    End Sub

    Public WriteOnly Property InvoiceList() As MPBF.dpInvoiceListDataSet Implements MPPresenter.IClientSearch.InvoiceList
        Set(ByVal value As MPBF.dpInvoiceListDataSet)

            With Me.ddnvoiceID
                Try
                    ' Any exception, such as one from a Nothing value, is swallowed and leaves the
                    ' previous data source bound.
                    .DataSource = (value.GeneralLedger)
                Catch ex As Exception
                End Try
            End With
        End Set
    End Property

    Private Sub ddInvoiceID_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ddInvoiceID.Click, ddnvoiceID.Click
        ' A DBNull GLGUID on the focused appointment means it has no invoice.
        If IsDBNull(Me.gvAppointments.GetFocusedDataRow()("GLGUID")) Then
            'If no Invoice exists, take us to the Appointment
            Me.GoToAppointment(Me._clientGUID, CDate(gvAppointments.GetFocusedRowCellValue(colAppointmentStartTime)), False)

        Else
            'Take us to the Invoice
            If Not CType(My.Application.OpenForms.Item("MainForm"), MainForm).GetInvoiceView() Then Exit Sub
            ' Runs only when GetInvoiceView returns True; the invoice form is then found by name
            ' and loads the row's GLGUID.
            CType(My.Application.OpenForms.Item("InvoiceMasterForm"), InvoiceMasterForm).LoadGLRecord(CType(Me.gvAppointments.GetFocusedDataRow()("GLGUID"), Guid))
        End If
    End Sub

    Private Sub barbtnitmAddEmail_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles barbtnitmAddEmail.ItemClick
        If Me._clientGUID = Nothing Then Exit Sub
        ' The dialog is modal and kept on top of other windows.
        Dim emailForm As New ClientEmailAdd(Me._clientGUID)
        emailForm.TopMost = True
        emailForm.ShowDialog()
    End Sub

    Private Sub barbtnitmAddDocument_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles barbtnitmAddDocument.ItemClick
        If Me._clientGUID = Nothing Then Exit Sub
        Dim x As New ClientContact
        x.AddDocument(Me._clientGUID)
    End Sub

    Private Sub barbtnitmSendSMS_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles barbtnitmSendSMS.ItemClick
        If Me._clientGUID = Nothing Then Exit Sub
        Dim x As String
        ' The name passed to the SMS form follows the order currently chosen for the lookup.
        If CType(Me.rgrpSearchOrder.EditValue, Integer) = 1 Then
            x = CType(ddClients.GetColumnValue("ClientLastFirstName"), String)
        Else
            x = CType(ddClients.GetColumnValue("ClientFirstLastName"), String)
        End If
        Dim frmSMS As New SMSSingle(Me._clientGUID, "", "", x)
        frmSMS.TopMost = True
        frmSMS.ShowDialog()
    End Sub

    Private Sub ToolTipController1_GetActiveObjectInfo(ByVal sender As Object, ByVal e As DevExpress.Utils.ToolTipControllerGetActiveObjectInfoEventArgs) Handles ToolTipController1.GetActiveObjectInfo
        ' A tooltip is supplied only when no other info is set yet and the pointer is over the
        ' appointments grid.
        If e.Info Is Nothing AndAlso e.SelectedControl Is grdAppointments Then
            Dim info As GridHitInfo
            Dim view As GridView = CType(grdAppointments.FocusedView, GridView)
            info = view.CalcHitInfo(e.ControlMousePosition)
            If info.InRowCell AndAlso info.Column.Equals(colAppointmentCancelled) Then
                ' The cache is keyed on the data-source row index, so the tooltip object is
                ' rebuilt only when the pointer moves to another row's cancelled cell, not on
                ' every mouse move.
                If lastRowHandle <> view.GetDataSourceRowIndex(info.RowHandle) Then
                    lastRowHandle = view.GetDataSourceRowIndex(info.RowHandle)
                    lastInfo = New ToolTipControlInfo(New DevExpress.XtraGrid.GridToolTipInfo(view, New DevExpress.XtraGrid.Views.Base.CellToolTipInfo(info.RowHandle, info.Column, "Text")), GetCancelledReason(info.RowHandle))
                End If
                e.Info = lastInfo
            End If
        End If
    End Sub
    ''' <summary>
    ''' A value of -1 together with a lastInfo of Nothing means no tooltip is cached.
    ''' </summary>
    Private lastRowHandle As Integer = -1
    Private lastInfo As ToolTipControlInfo = Nothing

    ''' <summary>
    ''' Returns the row's cancellation reason, or an empty string when that cell is DBNull.
    ''' </summary>
    Private Function GetCancelledReason(ByVal rowHandle As Integer) As String
        Dim x As String = ""
        If Not IsDBNull(gvAppointments.GetRowCellValue(rowHandle, colCancellationReason)) Then
            x = CType(gvAppointments.GetRowCellValue(rowHandle, colCancellationReason), String)
        End If
        Return x
    End Function

End Class
