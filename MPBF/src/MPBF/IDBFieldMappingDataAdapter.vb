' Declares access to field-mapping rows by Integer key, with one Integer filter by practitioner
' type. It extends IDataAdapter and has a settable Transaction, so fills and updates can share a
' caller's IDbTransaction.
Namespace MPBF

    Public Interface IDBFieldMappingDataAdapter
        Inherits System.Data.IDataAdapter
        Property Transaction() As System.Data.IDbTransaction
        Function Update(ByVal dataSet As DataSet) As Integer
        Function GetRecordCount() As Integer
        Function FillPage(ByVal dataSet As DBFieldMappingDataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer
        Function Fill(ByVal dataSet As DataSet) As Integer
        ''' <summary>
        ''' The practitioner-type filter comes as a count with no dataset argument, a paged fill and
        ''' an unpaged fill.
        ''' </summary>
        Function GetRecordCountByPractitionerTypeID(ByVal practitionerTypeID As Integer) As Integer
        Function FillPageByPractitionerTypeID(ByVal dataSet As DBFieldMappingDataSet, ByVal practitionerTypeID As Integer, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer
        Function FillByPractitionerTypeID(ByVal dataSet As DBFieldMappingDataSet, ByVal practitionerTypeID As Integer) As Integer
        ''' <summary>
        ''' Shares its parameters with Fill(dataSet, dBFieldMappingID) but returns Boolean, so it
        ''' needs its own name.
        ''' </summary>
        Function FillByDBFieldMappingID(ByVal dataSet As DBFieldMappingDataSet, ByVal dBFieldMappingID As Integer) As Boolean
        Function Fill(ByVal dataSet As DBFieldMappingDataSet) As Integer
        Function Fill(ByVal dataSet As DBFieldMappingDataSet, ByVal dBFieldMappingID As Integer) As Integer
    End Interface

End Namespace
