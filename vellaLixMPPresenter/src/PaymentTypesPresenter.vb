' Fills a payment types data set through a factory-supplied adapter when the presenter is built,
' assigns the set to the view's paymentTypesList, and writes its changes back through the same
' adapter on Update.
Option Strict On
Imports vellaLix.MPBF
Public Class PaymentTypesPresenter
    Private _view As IpaymentTypes
    Private _paymentTypesList As PaymentTypesDataSet
    Private _paymentTypesAdapter As IPaymentTypesDataAdapter = DataAdapterFactory.GetPaymentTypesDataAdapter

    Public Sub New(ByVal view As IpaymentTypes)
        Me.New(view, New PaymentTypesDataSet)
    End Sub

    Private Sub New(ByVal view As IpaymentTypes, ByVal paymentTypeslist As PaymentTypesDataSet)
        _view = view
        _paymentTypesList = paymentTypeslist
        Init()
    End Sub

    Private Sub Init()
        _paymentTypesAdapter.Fill(_paymentTypesList)
        _view.paymentTypesList = Me.paymentTypesList
    End Sub

    Public Property paymentTypesList() As PaymentTypesDataSet
        Get
            Return _paymentTypesList
        End Get
        Set(ByVal value As PaymentTypesDataSet)
            _paymentTypesList = value
        End Set
    End Property

    ''' <summary>
    ''' Works on the set held by paymentTypesList at call time, which may have been replaced after
    ''' construction.
    ''' </summary>
    Public Sub Update()
        _paymentTypesAdapter.Update(_paymentTypesList)
    End Sub

End Class
