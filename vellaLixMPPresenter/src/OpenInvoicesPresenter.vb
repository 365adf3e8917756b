' Returns a newly filled open invoices data set from the factory's adapter on each call; it keeps
' no state.
Imports vellaLix.MPBF
Public Class OpenInvoicesPresenter

   Public Function GetOpenInvoices() As MPBF.dpOpenInvoicesDataSet
      Dim dataSet As New MPBF.dpOpenInvoicesDataSet
      Dim dataAdapter As MPBF.IdpOpenInvoicesDataAdapter = MPBF.DataAdapterFactory.GetdpOpenInvoicesDataAdapter
      dataAdapter.Fill(dataSet)
      Return dataSet
   End Function

End Class
