' Read-only contract for InvoicePrint2DataSet keyed by integer user ID. It has the same typed,
' untyped and keyed Fill and FillPage shapes as the other numbered print adapters, plus a
' user-scoped count and a Filter property.
#Region "Imports"

Imports System
Imports System.Data
Imports System.Data.Common
Imports vellaLix.MPBF

#End Region

Namespace MPBF
    Public Interface IInvoicePrint2DataAdapter
        ' Methods
        Function Fill(ByVal dataSet As InvoicePrint2DataSet) As Integer
        Function Fill(ByVal dataSet As DataSet) As Integer
        Function Fill(ByVal dataSet As InvoicePrint2DataSet, ByVal userID As Integer) As Integer
        Function FillPage(ByVal dataSet As InvoicePrint2DataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer
        Function FillPage(ByVal dataSet As DataSet, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer
        Function FillPage(ByVal dataSet As InvoicePrint2DataSet, ByVal userID As Integer, ByVal startRow As Integer, ByVal maxRows As Integer) As Integer
        ''' <summary>
        ''' The count needs a user ID; no unkeyed count is declared.
        ''' </summary>
        Function GetRecordCount(ByVal userID As Integer) As Integer
        ' Properties
        Property Filter() As String
    End Interface

End Namespace
