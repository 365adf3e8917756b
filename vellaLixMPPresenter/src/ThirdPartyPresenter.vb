' Loads client detail rows with ClientEntryTypeID 3 through the client details adapter, gives that
' filtered set to the view, and saves its changes on Update. ReloadList repeats the same load so
' the view's set is refreshed in place.
Option Strict On
Imports vellaLix.MPBF

Imports vellaLix.Data
Public Class ThirdPartyPresenter
    Private _view As IThirdParty
    Private _titlesList As TitlesDataSet
    Private _thirdPartyList As ClientDetailsDataSet
    Private _titlesAdapter As ITitlesDataAdapter = DataAdapterFactory.GetTitlesDataAdapter
    Private _thirdPartyAdapter As IClientDetailsDataAdapter = DataAdapterFactory.GetClientDetailsDataAdapter


    Public Sub New(ByVal view As IThirdParty)
        Me.New(view, New MPBF.ClientDetailsDataSet, New MPBF.TitlesDataSet)
    End Sub

    Private Sub New(ByVal view As IThirdParty, ByVal ThirdPartyList As ClientDetailsDataSet, ByVal TitlesList As TitlesDataSet)
        _view = view
        _thirdPartyList = ThirdPartyList
        _titlesList = TitlesList
        Init()
    End Sub


    Private Sub Init()
        GetThirdPartyList()
    End Sub

    Private Sub GetThirdPartyList()
        ' Clearing first means a reload replaces the rows instead of adding a second copy; the set
        ' object itself stays the same, so the view's reference remains valid.
        _thirdPartyList.Clear()
        _thirdPartyAdapter.FillByClientEntryTypeID(_thirdPartyList, 3)
        _view.ThirdPartyList = ThirdPartyList
    End Sub

    Public Property TitlesList() As TitlesDataSet
        Get
            Return _titlesList
        End Get
        Set(ByVal value As TitlesDataSet)
            _titlesList = value
        End Set
    End Property

    Public Property ThirdPartyList() As ClientDetailsDataSet
        Get
            Return _thirdPartyList
        End Get
        Set(ByVal value As ClientDetailsDataSet)
            _thirdPartyList = value
        End Set
    End Property

    Public Sub ReloadList()
        GetThirdPartyList()
    End Sub


    Public Sub Update()
        ' Writes back changes in the filtered set only.
        _thirdPartyAdapter.Update(_thirdPartyList)
    End Sub

End Class
