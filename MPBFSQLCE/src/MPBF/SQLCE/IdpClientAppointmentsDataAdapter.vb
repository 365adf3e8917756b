' Adapter contract for client appointments: an IDataAdapter whose Fill loads a DataSet.
Imports Deklarit.Data

Namespace MPBF.SQLCE
  Public Interface IdpClientAppointmentsDataAdapter
    Inherits System.Data.IDataAdapter
    Function Fill(dataSet As System.Data.DataSet) As Integer
  End Interface 
End Namespace
