' Loads postcode rows and state region rows into two typed data sets through separate factory
' adapters and hands both to the view during construction. Only the postcode set is written back
' by Update; the state region set is filled and exposed but is not saved by this class.
Option Strict On
Imports vellaLix.MPBF
Public Class PostcodesPresenter
    Private _view As IPostcodePresenter
    Private _postcodeList As PostcodeDataSet
    Private _stateList As StateRegionDataSet
    Private _postcodeAdapter As IPostcodeDataAdapter = DataAdapterFactory.GetPostcodeDataAdapter
    Private _stateAdapter As IStateRegionDataAdapter = DataAdapterFactory.GetStateRegionDataAdapter


    Public Sub New(ByVal view As IPostcodePresenter)
        Me.New(view, New vellaLix.MPBF.PostcodeDataSet, New vellaLix.MPBF.StateRegionDataSet)
    End Sub


    Private Sub New(ByVal view As IPostcodePresenter, ByVal PostcodeList As vellaLix.MPBF.PostcodeDataSet, ByVal StateList As vellaLix.MPBF.StateRegionDataSet)
        _view = view
        _postcodeList = PostcodeList
        _stateList = StateList
        Init()
    End Sub


    Private Sub Init()
        ' Postcodes are filled and assigned to the view before the state list, so the view
        ' receives its postcode set first.
        _postcodeAdapter.Fill(_postcodeList)
        _view.PostcodeList = Me.PostcodeList

        _stateAdapter.Fill(_stateList)
        _view.StateList = Me.StateList
    End Sub

    Public Property PostcodeList() As PostcodeDataSet
        Get
            Return _postcodeList
        End Get
        Set(ByVal value As PostcodeDataSet)
            _postcodeList = value
        End Set
    End Property

    Public Property StateList() As StateRegionDataSet
        Get
            Return _stateList
        End Get
        Set(ByVal value As StateRegionDataSet)
            _stateList = value
        End Set
    End Property

    Public Sub Update()
        _postcodeAdapter.Update(_postcodeList)
    End Sub

End Class
