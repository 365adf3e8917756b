' Read-only contract for InvoicePrint3DataSet keyed by client GUID. It is like InvoicePrint1 but
' bound to its own data set type, with typed, untyped and keyed fills and pages, a keyed count and
' Filter.
#Region "Imports"

Imports System
Imports System.Data
Imports System.Data.Common
Imports vellaLix.MPBF

#End Region

Namespace MPBF
    Public Interface IInvoicePrint3DataAdapter
        ' Methods
        Function Fill(ByVal dataSet As InvoicePrint3DataSet) As Integer
        Function Fill(ByVal dataSet As DataSet) As Integer
        Function Fill(ByVal dataSet As InvoicePrint3DataSet, ByVal clientGUID As Guid) As Integer
        Function FillPage(ByVal dataSet As InvoicePrint3DataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer
        Function FillPage(ByVal dataSet As DataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer
        Function FillPage(ByVal dataSet As InvoicePrint3DataSet, ByVal clientGUID As Guid, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer
        ''' <summary>
        ''' Takes the same client GUID as the keyed Fill and FillPage.
        ''' </summary>
        Function GetRecordCount(ByVal clientGUID As Guid) As Integer
        ' Properties
        Property Filter() As String
    End Interface

End Namespace
