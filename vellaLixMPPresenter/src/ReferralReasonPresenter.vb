' Fills a referral reason data set through the factory's adapter while the presenter is being
' constructed, gives the same set to the view, and on Update writes back every added, changed or
' deleted row in the set that ReferralReasonList currently holds.
Option Strict On
Imports vellaLix.MPBF
Public Class ReferralReasonPresenter
    Private _view As IReferralReason
    Private _ReferralReasonList As ReferralReasonDataSet
    Private _ReferralReasonAdapter As IReferralReasonDataAdapter = DataAdapterFactory.GetReferralReasonDataAdapter

    Public Sub New(ByVal view As IReferralReason)
        Me.New(view, New vellaLix.MPBF.ReferralReasonDataSet)
    End Sub


    Private Sub New(ByVal view As IReferralReason, ByVal ReferralReasonList As vellaLix.MPBF.ReferralReasonDataSet)
        _view = view
        _ReferralReasonList = ReferralReasonList
        Init()
    End Sub


    Private Sub Init()
        ' Runs from the private constructor after the field initializer has created the adapter.
        _ReferralReasonAdapter.Fill(_ReferralReasonList)
        _view.ReferralReasonList = Me.ReferralReasonList
    End Sub

    Public Property ReferralReasonList() As MPBF.ReferralReasonDataSet
        Get
            Return _ReferralReasonList
        End Get
        Set(ByVal value As MPBF.ReferralReasonDataSet)
            _ReferralReasonList = value
        End Set
    End Property

    Public Sub Update()
        _ReferralReasonAdapter.Update(_ReferralReasonList)
    End Sub

End Class
