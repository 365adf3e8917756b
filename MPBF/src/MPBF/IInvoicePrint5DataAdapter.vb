' Read-only contract for InvoicePrint5DataSet keyed by referral GUID. It offers typed, untyped and
' keyed Fill and FillPage overloads, a referral-scoped count and a Filter string property.
#Region "Imports"

Imports System
Imports System.Data
Imports System.Data.Common
Imports vellaLix.MPBF

#End Region

Namespace MPBF
    Public Interface IInvoicePrint5DataAdapter
        ' Methods
        Function Fill(ByVal dataSet As InvoicePrint5DataSet) As Integer
        Function Fill(ByVal dataSet As DataSet) As Integer
        Function Fill(ByVal dataSet As InvoicePrint5DataSet, ByVal referralGUID As Guid) As Integer
        Function FillPage(ByVal dataSet As InvoicePrint5DataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer
        Function FillPage(ByVal dataSet As DataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer
        Function FillPage(ByVal dataSet As InvoicePrint5DataSet, ByVal referralGUID As Guid, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer
        ''' <summary>
        ''' The count is scoped to one referral GUID; no unkeyed count is declared.
        ''' </summary>
        Function GetRecordCount(ByVal referralGUID As Guid) As Integer
        ' Properties
        Property Filter() As String
    End Interface

End Namespace
