' Loads health fund rows into a typed data set when the presenter is built, hands that same set to
' the view to edit, and writes its changes back through the factory-supplied adapter on Update.
' The adapter is set by a field initializer, so it exists before the constructor calls Init.
Option Strict On
Imports vellaLix.MPBF
Public Class HealthFundPresenter
    Private _view As IHealthFund
    Private _healthFundList As HealthFundDataSet
    Private _healthFundAdapter As vellaLix.MPBF.IHealthFundDataAdapter = DataAdapterFactory.GetHealthFundDataAdapter

    Public Sub New(ByVal view As IHealthFund)
        Me.New(view, New vellaLix.MPBF.HealthFundDataSet)
    End Sub


    Private Sub New(ByVal view As IHealthFund, ByVal healthFundlist As vellaLix.MPBF.HealthFundDataSet)
        _view = view
        _healthFundList = healthFundlist
        Init()
    End Sub


    Private Sub Init()
        _healthFundAdapter.Fill(_healthFundList)
        _view.HealthFundList = Me.HealthFundList
    End Sub


    Public Property HealthFundList() As HealthFundDataSet
        Get
            Return _healthFundList
        End Get
        Set(ByVal value As HealthFundDataSet)
            _healthFundList = value
        End Set
    End Property

    ''' <summary>
    ''' Saves whichever set the property holds at call time, so a set assigned after construction is
    ''' the one written.
    ''' </summary>
    Public Sub Update()
        _healthFundAdapter.Update(_healthFundList)
    End Sub




End Class
