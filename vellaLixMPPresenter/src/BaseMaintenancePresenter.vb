' Only stores the view; the public constructor passes a new MaintenanceItemsDataSet to the private
' one, which does not keep it.
Imports MPBF = vellaLix.MPBF
Imports vellaLix.MPBF
Public Class BaseMaintenancePresenter

    Private _view As IBaseMaintenance

    Public Sub New(ByVal View As IBaseMaintenance)
        Me.New(View, New MPBF.MaintenanceItemsDataSet)

    End Sub
    Private Sub New(ByVal View As IBaseMaintenance, ByVal MaintenanceItemList As MPBF.MaintenanceItemsDataSet)

        _view = View

    End Sub
End Class
