' Fills a marital status data set through a factory-supplied adapter as the presenter is built,
' gives that set to the view, and saves its changes on Update. The set is stored through the
' MaritalStatusList property, so Init, Update and the property all work on whatever set the
' property currently holds.
Option Strict On
Imports vellaLix.MPBF
Public Class MaritalStatusPresenter
    Dim _view As IMaritalStatus
    Private daMaritalStatus As MPBF.IMaritalStatusDataAdapter = DataAdapterFactory.GetMaritalStatusDataAdapter
    Private _maritalStatusList As MaritalStatusDataSet


    Public Sub New(ByVal view As IMaritalStatus)
        Me.New(view, New vellaLix.MPBF.MaritalStatusDataSet)
    End Sub

    Private Sub New(ByVal view As IMaritalStatus, _
                    ByVal _maritalstatusList As vellaLix.MPBF.MaritalStatusDataSet)
        _view = view
        Me.MaritalStatusList = _maritalstatusList
        Init()
    End Sub

    Private Sub Init()
        daMaritalStatus.Fill(Me.MaritalStatusList)
        _view.MaritalStatusList = Me.MaritalStatusList
    End Sub

    Public Sub Update()
        daMaritalStatus.Update(Me.MaritalStatusList)
    End Sub
    Public Property MaritalStatusList() As MPBF.MaritalStatusDataSet
        Get
            Return _maritalStatusList
        End Get
        Set(ByVal value As MPBF.MaritalStatusDataSet)
            _maritalStatusList = value
        End Set
    End Property

End Class
