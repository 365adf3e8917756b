' Read-only contract for InvoicePrint1DataSet keyed by client GUID. Fill and FillPage come in
' typed, untyped and client-scoped forms, alongside a client-scoped count and a Filter property.
' No Update is declared.
#Region "Imports"

Imports System
Imports System.Data
Imports System.Data.Common
Imports vellaLix.MPBF

#End Region

Namespace MPBF
    Public Interface IInvoicePrint1DataAdapter
        ' Methods
        Function Fill(ByVal dataSet As InvoicePrint1DataSet) As Integer
        Function Fill(ByVal dataSet As DataSet) As Integer
        Function Fill(ByVal dataSet As InvoicePrint1DataSet, ByVal clientGUID As Guid) As Integer
        Function FillPage(ByVal dataSet As InvoicePrint1DataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer
        Function FillPage(ByVal dataSet As DataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer
        ''' <summary>
        ''' The client-scoped page form puts the GUID before startRow and maxRows, matching the
        ''' keyed Fill.
        ''' </summary>
        Function FillPage(ByVal dataSet As InvoicePrint1DataSet, ByVal clientGUID As Guid, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer
        Function GetRecordCount(ByVal clientGUID As Guid) As Integer
        ' Properties
        Property Filter() As String
    End Interface

End Namespace
