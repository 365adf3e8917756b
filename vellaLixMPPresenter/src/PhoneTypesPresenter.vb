' Loads phone type rows into a new data set as the presenter is built, hands it to the view's
' PhoneTypesList, and sends its pending changes back through the same factory-supplied adapter
' when Update is called.
Option Strict On
Imports vellaLix.MPBF
Public Class PhoneTypesPresenter
    Private _view As IPhoneTypes
    Private _phoneTypeList As vellaLix.MPBF.PhoneTypeDataSet
    Private _phoneTypeAdapter As vellaLix.MPBF.IPhoneTypeDataAdapter = DataAdapterFactory.GetPhoneTypeDataAdapter

    Public Sub New(ByVal view As IPhoneTypes)
        Me.New(view, New vellaLix.MPBF.PhoneTypeDataSet)
    End Sub

    Private Sub New(ByVal view As IPhoneTypes, ByVal phonetypelist As PhoneTypeDataSet)
        _view = view
        _phoneTypeList = phonetypelist
        Init()
    End Sub

    Private Sub Init()
        _phoneTypeAdapter.Fill(_phoneTypeList)
        ' The unqualified PhoneTypeList here reads this class's own property, which still holds
        ' the set just filled.
        _view.PhoneTypesList = PhoneTypeList
    End Sub

    Public Property PhoneTypeList() As vellaLix.MPBF.PhoneTypeDataSet
        Get
            Return _phoneTypeList
        End Get
        Set(ByVal value As vellaLix.MPBF.PhoneTypeDataSet)
            _phoneTypeList = value
        End Set
    End Property

    Public Sub Update()
        _phoneTypeAdapter.Update(_phoneTypeList)
    End Sub

End Class
