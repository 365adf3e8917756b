' Builds a new referral source data set and gets its adapter from the factory inside Init, fills
' the set and hands it to the view; Update then saves the set's changes with that adapter. Update
' needs Init to have run first, which the constructor ensures.
Option Strict On
Imports vellaLix.MPBF
Public Class ReferralSourcePresenter
    Private _view As IReferralSource
    Private _referralSourceList As ReferralSourceDataSet
    Private _referralSourceAdapter As IReferralSourceDataAdapter

    Public Sub New(ByVal view As IReferralSource)
        _view = view
        Init()
    End Sub


    Private Sub Init()
        _referralSourceList = New ReferralSourceDataSet
        _referralSourceAdapter = DataAdapterFactory.GetReferralSourceDataAdapter
        _referralSourceAdapter.Fill(_referralSourceList)
        _view.ReferralSourceList = Me.ReferralSourceList
    End Sub

    Public Property ReferralSourceList() As ReferralSourceDataSet
        Get
            Return _referralSourceList
        End Get
        Set(ByVal value As ReferralSourceDataSet)
            _referralSourceList = value
        End Set
    End Property

    Public Sub Update()
        _referralSourceAdapter.Update(_referralSourceList)
    End Sub

End Class
