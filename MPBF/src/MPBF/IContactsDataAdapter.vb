' Declares access to contact rows, one per Guid, filterable by Integer letter and contact-type
' keys and by client Guid. It has a settable Transaction for joining a caller's IDbTransaction,
' but no IDataAdapter base.
Namespace MPBF

    Public Interface IContactsDataAdapter
        Property Transaction() As System.Data.IDbTransaction
        Function Update(ByVal dataSet As DataSet) As Integer
        Function GetRecordCount() As Integer
        Function FillPage(ByVal dataSet As ContactsDataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer
        Function Fill(ByVal dataSet As DataSet) As Integer
		''' <summary>
		''' Every filter is a trio: a count taking only the key, a paged fill with startRow and
		''' maxRows after the key, and an unpaged fill.
		''' </summary>
		Function GetRecordCountByLetterID(ByVal letterID As Integer) As Integer
		Function FillPageByLetterID(ByVal dataSet As ContactsDataSet, ByVal letterID As Integer, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer
		Function FillByLetterID(ByVal dataSet As ContactsDataSet, ByVal letterID As Integer) As Integer
		Function GetRecordCountByContactTypeID(ByVal contactTypeID As Integer) As Integer
		Function FillPageByContactTypeID(ByVal dataSet As ContactsDataSet, ByVal contactTypeID As Integer, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer
		Function FillByContactTypeID(ByVal dataSet As ContactsDataSet, ByVal contactTypeID As Integer) As Integer
		''' <summary>
		''' The client filter takes a Guid, unlike the two Integer filters above, but keeps the same
		''' shape.
		''' </summary>
		Function GetRecordCountByClientGUID(ByVal clientGUID As Guid) As Integer
		Function FillPageByClientGUID(ByVal dataSet As ContactsDataSet, ByVal clientGUID As Guid, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer
		Function FillByClientGUID(ByVal dataSet As ContactsDataSet, ByVal clientGUID As Guid) As Integer
        ''' <summary>
        ''' Same arguments as Fill(dataSet, contactGUID) with a Boolean result, so VB requires the
        ''' distinct name.
        ''' </summary>
        Function FillByContactGUID(ByVal dataSet As ContactsDataSet, ByVal contactGUID As Guid) As Boolean
        Function Fill(ByVal dataSet As ContactsDataSet) As Integer
        Function Fill(ByVal dataSet As ContactsDataSet, ByVal contactGUID As Guid) As Integer
    End Interface

End Namespace
