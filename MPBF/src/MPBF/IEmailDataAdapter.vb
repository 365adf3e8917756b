' Contract for email rows held in EmailDataSet. It offers whole-table and paged fills, plus fills
' and counts restricted to one client GUID. It also fetches a single row by email GUID and
' declares an Update that accepts any DataSet.
#Region "Imports"

Imports System
Imports System.Data
Imports System.Data.Common
Imports vellaLix.MPBF

#End Region

Namespace MPBF
    Public Interface IEmailDataAdapter
        ' Methods
        Function Update(ByVal dataSet As DataSet) As Integer
        Function GetRecordCount() As Integer
        Function FillPage(ByVal dataSet As EmailDataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer
        Function Fill(ByVal dataSet As DataSet) As Integer
        Function GetRecordCountByClientGUID(ByVal clientGUID As Guid) As Integer
        Function FillPageByClientGUID(ByVal dataSet As EmailDataSet, ByVal clientGUID As Guid, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer
        Function FillByClientGUID(ByVal dataSet As EmailDataSet, ByVal clientGUID As Guid) As Integer
        ''' <summary>
        ''' Returns Boolean, not a row count, unlike the Fill overload that takes the same email
        ''' GUID.
        ''' </summary>
        Function FillByEmailGUID(ByVal dataSet As EmailDataSet, ByVal emailGUID As Guid) As Boolean
        Function Fill(ByVal dataSet As EmailDataSet) As Integer
        Function Fill(ByVal dataSet As EmailDataSet, ByVal emailGUID As Guid) As Integer
    End Interface

End Namespace
