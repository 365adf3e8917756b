' Loads medical condition rows into a typed data set through an adapter from the factory, exposes
' the set to the view and through MedicalConditionsList, and on Update writes the set's pending
' row changes back with the same adapter. The public constructor always starts from a new empty
' set, and loading happens inside construction.
Option Strict On
Imports vellaLix.MPBF
Public Class MedicalConditionsPresenter
    Private _view As IMedicalConditions
    Private _MedicalConditionsList As MedicalConditionsDataSet
    Private _MedicalConditionsAdapter As IMedicalConditionsDataAdapter = DataAdapterFactory.GetMedicalConditionsDataAdapter

    Public Sub New(ByVal view As IMedicalConditions)
        Me.New(view, New vellaLix.MPBF.MedicalConditionsDataSet)
    End Sub


    Private Sub New(ByVal view As IMedicalConditions, ByVal MedicalConditionslist As vellaLix.MPBF.MedicalConditionsDataSet)
        _view = view
        _MedicalConditionsList = MedicalConditionslist
        Init()
    End Sub


    Private Sub Init()
        _MedicalConditionsAdapter.Fill(_MedicalConditionsList)
        _view.MedicalConditionsList = Me.MedicalConditionsList
    End Sub

    Public Property MedicalConditionsList() As MPBF.MedicalConditionsDataSet
        Get
            Return _MedicalConditionsList
        End Get
        Set(ByVal value As MPBF.MedicalConditionsDataSet)
            _MedicalConditionsList = value
        End Set
    End Property

    Public Sub Update()
        _MedicalConditionsAdapter.Update(_MedicalConditionsList)
    End Sub

End Class
