' Contract for ethnicity rows in EthnicityDataSet, fetched whole, paged or by ethnicity GUID, with
' a count and Update.
#Region "Imports"

Imports System
Imports System.Data
Imports System.Data.Common
Imports vellaLix.MPBF

#End Region

Namespace MPBF
    Public Interface IEthnicityDataAdapter
        Inherits System.Data.IDataAdapter
        ' Methods
        Function Update(ByVal dataSet As DataSet) As Integer
        Function GetRecordCount() As Integer
        Function FillPage(ByVal dataSet As EthnicityDataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer
        Function Fill(ByVal dataSet As DataSet) As Integer
        Function FillByEthnicityGUID(ByVal dataSet As EthnicityDataSet, ByVal ethnicityGUID As Guid) As Boolean
        Function Fill(ByVal dataSet As EthnicityDataSet) As Integer
        Function Fill(ByVal dataSet As EthnicityDataSet, ByVal ethnicityGUID As Guid) As Integer
    End Interface

End Namespace
