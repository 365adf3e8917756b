' Loads the address-type, postcode and state lookup tables into datasets supplied by the caller.
' It then hands those tables, together with the address row being edited, to the address view. The
' constructor stores these references and runs Init straight away, so the view is populated before
' the presenter is returned. RejectChanges does nothing.
Imports vellaLix.MPBF

Public Class AddressNewPresenter
    Private _view As IAddressNew
    Private _AddressTypes As AddressTypeDataSet
    Private _Postcodes As PostcodeDataSet
    Private _states As StateRegionDataSet
    Private _address As ClientDetailsDataSet.AddressRow
    Private _clientGUID As System.Guid

    Private Sub New(ByVal view As IAddressNew, ByRef AddressRow As ClientDetailsDataSet.AddressRow, ByRef AddressTypes As AddressTypeDataSet, ByRef Postcodes As PostcodeDataSet, ByRef States As StateRegionDataSet)
        _view = view
        _AddressTypes = AddressTypes
        _Postcodes = Postcodes
        _states = States
        _address = AddressRow
        ' The client Guid is captured once here, so later changes to the view's ClientGUID are not
        ' seen by this presenter.
        _clientGUID = _view.ClientGUID
        Init()
    End Sub

    Private Sub Init()
        ' All three tables are filled before any of them is assigned to the view, so the view
        ' receives lists that are already loaded.
        Dim AddressTypeAdapter As IAddressTypeDataAdapter = DataAdapterFactory.GetAddressTypeDataAdapter
        AddressTypeAdapter.Fill(_AddressTypes)

        Dim postcodeAdapter As IPostcodeDataAdapter = DataAdapterFactory.GetPostcodeDataAdapter
        postcodeAdapter.Fill(_Postcodes)

        Dim statesAdapter As IStateRegionDataAdapter = DataAdapterFactory.GetStateRegionDataAdapter
        statesAdapter.Fill(_states)

        _view.AddressTypeList = _AddressTypes
        _view.PostcodeList = _Postcodes
        _view.Address = _address
        _view.StateList = _states
    End Sub

    Public Property AddressTypes() As AddressTypeDataSet
        Get
            Return _AddressTypes
        End Get
        Set(ByVal value As AddressTypeDataSet)
            _AddressTypes = value
        End Set
    End Property

    Public Property Postcodes() As PostcodeDataSet
        Get
            Return _Postcodes
        End Get
        Set(ByVal value As PostcodeDataSet)
            _Postcodes = value
        End Set
    End Property

    Public Sub RejectChanges()
        'Nothing to do so call it done
    End Sub
End Class
