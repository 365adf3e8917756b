' Fills the payment types list through the adapter created with the instance and hands that
' dataset to the view during construction.
Option Explicit On

Imports vellaLix.MPBF

Public Class InvoicePaymentMethodPresenter

  Private _paymentTypesDA As IPaymentTypesDataAdapter = DataAdapterFactory.GetPaymentTypesDataAdapter
  Private _paymentTypesList As New PaymentTypesDataSet

  Private _view As IInvoicePaymentMethod

  Public Sub New(ByVal view As IInvoicePaymentMethod)
    _view = view
    Init()
  End Sub

  Private Sub Init()
    _paymentTypesDA.Fill(_paymentTypesList)
    _view.PaymentTypeList = _paymentTypesList
  End Sub


End Class
