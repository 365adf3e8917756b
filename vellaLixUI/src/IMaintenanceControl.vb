''' <summary>
''' Extends the grid contract with record navigation, deletion and access to the underlying data
''' set.
''' </summary>
Public Interface IMaintenanceControl
    Inherits IMaintenanceControlGrid
    Sub MoveFirst()
    Sub MoveLast()
    Sub MoveNext()
    Sub MovePrev()
    Sub Delete()

    ReadOnly Property MaintenanceDataSet As DataSet
End Interface
