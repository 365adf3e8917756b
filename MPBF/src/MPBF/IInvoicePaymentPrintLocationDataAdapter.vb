' Read-only print contract keyed by integer location ID. It offers typed, untyped and keyed Fill
' and FillPage overloads, a location-scoped count and a Filter string property. No Update is
' declared.
#Region "Imports"

Imports System
Imports System.Data
Imports System.Data.Common
Imports vellaLix.MPBF

#End Region

Namespace MPBF
    Public Interface IInvoicePaymentPrintLocationDataAdapter
        ' Methods
        Function Fill(ByVal dataSet As InvoicePaymentPrintLocationDataSet) As Integer
        Function Fill(ByVal dataSet As DataSet) As Integer
        Function Fill(ByVal dataSet As InvoicePaymentPrintLocationDataSet, ByVal locationID As Integer) As Integer
        Function FillPage(ByVal dataSet As InvoicePaymentPrintLocationDataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer
        Function FillPage(ByVal dataSet As DataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer
        Function FillPage(ByVal dataSet As InvoicePaymentPrintLocationDataSet, ByVal locationID As Integer, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer
        ''' <summary>
        ''' Only a location-scoped count exists; there is no count matching the unkeyed fills.
        ''' </summary>
        Function GetRecordCount(ByVal locationID As Integer) As Integer
        ' Properties
        Property Filter() As String
    End Interface

End Namespace
