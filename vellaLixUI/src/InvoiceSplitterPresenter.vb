' Fills the view's third-party biller list and the client's third-party billing GUID once, when
' the presenter is constructed.
Imports vellaLix.MPBF

Public Class InvoiceSplitterPresenter

    Private _view As IInvoiceSplitter

    Public Sub New(view As IInvoiceSplitter)
        _view = view
        Init()
    End Sub

    Private Sub Init()

        Dim tbl As New dpClientListDataSet
        Dim da As IdpClientListDataAdapter = DataAdapterFactory.GetdpClientListDataAdapter()
        da.Fill(tbl, 3, 0, False, False)
        _view.ThirdPartyBillerList = tbl

        Dim daClient As IClientDataAdapter = DataAdapterFactory.GetClientDataAdapter
        Dim tblClient As New ClientDataSet
        ' ClientGUID is read here during the constructor, so the view must have it set before the
        ' presenter is created.
        daClient.FillByClientGUID(tblClient, _view.ClientGUID)

        ' Client(0) assumes the lookup returned a row; a null GUID becomes Guid.Empty.
        If tblClient.Client(0).IsThirdPartyBillableGUIDNull = True Then
            _view.ThirdPartyGuid = System.Guid.Empty
        Else
            _view.ThirdPartyGuid = tblClient.Client(0).ThirdPartyBillableGUID
        End If

    End Sub


End Class
