' Builds the account items list once, at construction: a factory-supplied adapter fills a new
' dataset, which is handed to the view as AccountItemsList.
Option Explicit On
Imports vellaLix.MPBF


Public Class AccountItemPresenter

  Private _view As IAccountItems

  Public Sub New(ByVal view As IAccountItems)
    _view = view
    Init()
  End Sub

  Private Sub Init()
    Dim mAccountItemDataAdapter As IdpAccountItemsDataAdapter = DataAdapterFactory.GetdpAccountItemsDataAdapter
    Dim mAccountItemDataSet As New dpAccountItemsDataSet

    mAccountItemDataAdapter.Fill(mAccountItemDataSet)
    _view.AccountItemsList = mAccountItemDataSet

  End Sub

End Class
