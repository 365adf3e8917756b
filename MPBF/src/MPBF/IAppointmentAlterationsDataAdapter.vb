' Declares access to appointment-alteration rows, keyed by an Integer ID and filterable by client
' Guid. It extends IDataAdapter and adds a settable Transaction, so implementers must supply the
' standard adapter members as well as the typed fills declared here.
Namespace MPBF

    Public Interface IAppointmentAlterationsDataAdapter
        Inherits System.Data.IDataAdapter
        Property Transaction() As System.Data.IDbTransaction
        Function Update(ByVal dataSet As DataSet) As Integer
        Function GetRecordCount() As Integer
        Function FillPage(ByVal dataSet As AppointmentAlterationsDataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer
        Function Fill(ByVal dataSet As DataSet) As Integer
        ''' <summary>
        ''' The client filter follows the count, paged fill, full fill pattern; only the paged form
        ''' takes startRow and maxRows, after the key.
        ''' </summary>
        Function GetRecordCountByClientGUID(ByVal clientGUID As Guid) As Integer
        Function FillPageByClientGUID(ByVal dataSet As AppointmentAlterationsDataSet, ByVal clientGUID As Guid, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer
        Function FillByClientGUID(ByVal dataSet As AppointmentAlterationsDataSet, ByVal clientGUID As Guid) As Integer
        Function FillByAppointmentAlterationID(ByVal dataSet As AppointmentAlterationsDataSet, ByVal appointmentAlterationID As Integer) As Boolean
        Function Fill(ByVal dataSet As AppointmentAlterationsDataSet) As Integer
        Function Fill(ByVal dataSet As AppointmentAlterationsDataSet, ByVal appointmentAlterationID As Integer) As Integer
    End Interface

End Namespace
