' Prepares the invoice creation view by filling the third-party list and setting
' ThirdPartyBillableGUID from the view's client record.
Option Explicit On
Imports vellaLix.MPBF
Imports vellaLix.Data

Public Class CreateInvoicePresenter

  Private _view As ICreateInvoice

  Public Sub New(ByVal view As ICreateInvoice)
    _view = view
    Init()
  End Sub

  Private Sub Init()

    'Load dropdown list of third party Entities
    Dim da As IdpClientListDataAdapter
    Dim ds As New dpClientListDataSet

    da = DataAdapterFactory.GetdpClientListDataAdapter
    da.Fill(ds, 3, 0, False, False)
    _view.ThirdPartyList = ds

    'Get Client Data to load ThirdPartyBillableGUID
    Dim daClient As IClientDataAdapter
    Dim dsClient As ClientDataSet

    daClient = DataAdapterFactory.GetClientDataAdapter()
    dsClient = New ClientDataSet()

    daClient.FillByClientGUID(dsClient, _view.ClientGUID)
    With dsClient
      ' Only the first client row is read; the null check comes first because a typed dataset
      ' accessor throws on a DBNull column, so a missing billable GUID reaches the view as
      ' Nothing.
      If .Client(0).IsThirdPartyBillableGUIDNull Then
        _view.ThirdPartyBillableGUID = Nothing
      Else
        _view.ThirdPartyBillableGUID = .Client(0).ThirdPartyBillableGUID
      End If
    End With

  End Sub

End Class
