' Creates an EthnicityDataSet and its adapter in Init, fills the dataset, and gives it to the
' view. Update writes the dataset's changes through the same adapter, which exists only once the
' constructor has run Init.
Imports vellaLix.MPBF

Public Class EthnicityPresenter
    Private _view As IEthnicity
    Private _ethnicityList As MPBF.EthnicityDataSet
    Private _ethnicityAdapter As IEthnicityDataAdapter


    Public Sub New(ByVal View As IEthnicity)
        _view = View
        Init()
    End Sub
    Private Sub Init()
        _ethnicityList = New MPBF.EthnicityDataSet
        _ethnicityAdapter = MPBF.DataAdapterFactory.GetEthnicityDataAdapter
        _ethnicityAdapter.Fill(_ethnicityList)
        _view.EthnicityList = _ethnicityList

    End Sub

    Public Sub Update()
        _ethnicityAdapter.Update(_ethnicityList)
    End Sub
    Public Property EthnicityList() As MPBF.EthnicityDataSet
        Get
            Return _ethnicityList
        End Get
        Set(ByVal value As MPBF.EthnicityDataSet)
            _ethnicityList = value
        End Set
    End Property

End Class
