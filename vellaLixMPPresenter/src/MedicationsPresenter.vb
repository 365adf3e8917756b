' Loads medication rows into a new typed data set while the presenter is constructed, gives the
' set to the view, and writes its changes back through the same factory-supplied adapter when
' Update runs.
Option Strict On
Imports vellaLix.MPBF
Public Class MedicationsPresenter
    Private _view As IMedications
    Private _medicationsList As MedicationsDataSet
    Private _medicationsAdapter As IMedicationsDataAdapter = DataAdapterFactory.GetMedicationsDataAdapter

    Public Sub New(ByVal view As IMedications)
        Me.New(view, New vellaLix.MPBF.MedicationsDataSet)
    End Sub


    Private Sub New(ByVal view As IMedications, ByVal Medcationslist As vellaLix.MPBF.MedicationsDataSet)
        _view = view
        _medicationsList = Medcationslist
        Init()
    End Sub


    Private Sub Init()
        _medicationsAdapter.Fill(_medicationsList)
        _view.MedicationsList = Me.MedicationsList
    End Sub

    Public Property MedicationsList() As MPBF.MedicationsDataSet
        Get
            Return _medicationsList
        End Get
        Set(ByVal value As MPBF.MedicationsDataSet)
            _medicationsList = value
        End Set
    End Property

    ''' <summary>
    ''' Saves the set currently held by MedicationsList, including one assigned after construction.
    ''' </summary>
    Public Sub Update()
        _medicationsAdapter.Update(_medicationsList)
    End Sub

End Class
