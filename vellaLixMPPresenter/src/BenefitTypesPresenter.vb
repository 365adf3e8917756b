' Fills a BenefitTypeDataSet through an adapter from DataAdapterFactory, hands it to the view, and
' writes it back on Update. The public constructor supplies an empty dataset and the private one
' stores it before Init runs, so the view receives the filled data by the time construction ends.
Imports vellaLix.MPBF

Public Class BenefitTypesPresenter
    Private _benefitTypesAdapter As IBenefitTypeDataAdapter = DataAdapterFactory.GetBenefitTypeDataAdapter
    Private _view As IBenefitTypes
    Private _benefitTypesList As MPBF.BenefitTypeDataSet

    Public Sub New(ByVal View As IBenefitTypes)
        Me.New(View, New MPBF.BenefitTypeDataSet)

    End Sub
    Private Sub New(ByVal View As IBenefitTypes, ByVal BenefitTypeList As MPBF.BenefitTypeDataSet)

        _view = View
        _benefitTypesList = BenefitTypeList
        Init()

    End Sub
    Private Sub Init()

        _benefitTypesAdapter.Fill(_benefitTypesList)
        _view.BenefitTypesList = _benefitTypesList

    End Sub
    Public Sub Update()

        _benefitTypesAdapter.Update(_benefitTypesList)

    End Sub
    Public Property BenefitTypesList() As MPBF.BenefitTypeDataSet
        Get
            Return _benefitTypesList
        End Get
        Set(ByVal Value As MPBF.BenefitTypeDataSet)
            _benefitTypesList = Value
        End Set
    End Property
End Class
